/*
 * Shows one payroll statement, the result before conversion from an IOutputBAV, as a column of
 * read-only currency rows, from monthly gross down to the payout amount. setData stores the person
 * selector, customer, scenario, scenario person and output, then calls fillGUI, which copies the
 * figures into the fields through setAbrechnungAktuell. The detail and info buttons open dialogs
 * or info boxes built from the same stored objects. setData must run before fillGUI or any button
 * click, because every handler reads those fields.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_UI.BAVGR2.ApplicationFrames;

namespace Tool_UI.BAVGR2.CustomControls
{
    /// <summary>
    /// UC für die aktuelle Abrechnung.
    /// </summary>
    public class UCAktuell : UIBasisControl
    {
        /// <summary>
        /// Each row is a panel holding a label, a read-only CurrencyInput and sometimes a button.
        /// Which row a panel holds is set by its ClientArea.Controls.Add calls in
        /// InitializeComponent, not by its name.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel               panelGehalt;
        private Infragistics.Win.Misc.UltraLabel               label30;
        private CurrencyInput                                  naBruttogehalt;
        private Infragistics.Win.Misc.UltraPanel               panelVLAGZuschuss;
        private CurrencyInput                                  naVLArbeitgeberbeitrag;
        private Infragistics.Win.Misc.UltraLabel               label1;
        private Infragistics.Win.Misc.UltraPanel               panelBAVAGZuschuss;
        private CurrencyInput                                  naBAVArbeitgeberbeitrag;
        private Infragistics.Win.Misc.UltraLabel               label7;
        private Infragistics.Win.Misc.UltraPanel               panelBAVGesamtbeitrag;
        private CurrencyInput                                  naBAVArbeitnehmerbeitrag;
        private Infragistics.Win.Misc.UltraLabel               label9;
        private Infragistics.Win.Misc.UltraPanel               panelBruttogehalt;
        private CurrencyInput                                  naSonstigeBezuege;
        private Infragistics.Win.Misc.UltraLabel               lblSteuerpflichtigesBruttogehalt;
        private Infragistics.Win.Misc.UltraPanel               pnlGesamtBrutto;
        private InfoButton                                     infoGesamtBrutto;
        private CurrencyInput                                  naGesamtbrutto;
        private Infragistics.Win.Misc.UltraLabel               label14;
        private Infragistics.Win.Misc.UltraPanel               panelAV;
        private CurrencyInput                                  naSteuerbrutto;
        private Infragistics.Win.Misc.UltraLabel               label16;
        private Infragistics.Win.Misc.UltraPanel               pnlKrankversicherung;
        private CurrencyInput                                  naSVBrutto;
        private Infragistics.Win.Misc.UltraLabel               label18;
        private Infragistics.Win.Misc.UltraPanel               panelPflege;
        private DetailButton                                   detailSteuer;
        private CurrencyInput                                  naSteuerAbzuege;
        private Infragistics.Win.Misc.UltraLabel               label6;
        private Infragistics.Win.Misc.UltraPanel               panelLSt;
        private DetailButton                                   detailSVDaten;
        private CurrencyInput                                  naSVAbzuege;
        private Infragistics.Win.Misc.UltraLabel               label25;
        private Infragistics.Win.Misc.UltraPanel               panelKIST;
        private InfoButton                                     infoNettoverdienst;
        private CurrencyInput                                  naNettoverdienst;
        private Infragistics.Win.Misc.UltraLabel               label23;
        private Infragistics.Win.Misc.UltraPanel               panelSoli;
        private CurrencyInput                                  naVLGesamtbeitrag;
        private Infragistics.Win.Misc.UltraLabel               label21;
        private Infragistics.Win.Misc.UltraPanel               panelNettogehalt;
        private CurrencyInput                                  naBAVArbeitnehmerbeitrag_2;
        private Infragistics.Win.Misc.UltraLabel               label19;
        private Infragistics.Win.Misc.UltraPanel               panelVLGesamt;
        private CurrencyInput                                  naSonstigeNettoabzuege;
        private Infragistics.Win.Misc.UltraLabel               label11;
        private Infragistics.Win.Misc.UltraPanel               panelNetto;
        private Infragistics.Win.Misc.UltraLabel               label15;
        private CurrencyInput                                  naNettobezuege;
        private Infragistics.Win.Misc.UltraPanel               panelVLSparleistung;
        private CurrencyInput                                  naAuszahlungsbetrag;
        private Infragistics.Win.Misc.UltraLabel               label13;
        /// <summary>
        /// Set only by setData and read by fillGUI and the click handlers.
        /// </summary>
        private VIPA                                           vipa;
        private Kunde                                          kundeControl;
        private BAVGRSzenario2                                 szenario;
        private PersonBAVGR                                    personBAVGR;
        private IOutputBAV                                     outputBav;

        public UCAktuell()
        {
            InitializeComponent();
        }

        public void setData(VIPA vipa1, Kunde kunde1, Common_Core.Model.Adapter.BAV.Output.IOutputBAV outputBav1)
        {
            vipa = vipa1;
            kundeControl = kunde1;
            // The cast throws if the customer's scenario is not a BAVGRSzenario2.
            szenario = (BAVGRSzenario2) kunde1.getSzenario();
            personBAVGR = szenario.getPersonBAVGR(vipa);
            outputBav = outputBav1;
            // Fills the fields as soon as data arrives, so the caller does not need a separate
            // fillGUI call.
            fillGUI();
        }

        public override void fillGUI()
        {
            setAbrechnungAktuell();
        }

        private void setAbrechnungAktuell()
        {
            // Every output figure shown comes from this one before-conversion result.
            IOutputBAV_Umwandlung output_Umwandlung = outputBav.getOutputBAV_VorUmwandlung();

            // Monthly gross is the amount divided by the number of monthly salaries: 42000 over 12
            // gives 3500, and over 14 gives 3000.
            naBruttogehalt.Value =kundeControl.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert() / kundeControl.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
            naVLArbeitgeberbeitrag.Value = kundeControl.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();
            naBAVArbeitgeberbeitrag.Value = output_Umwandlung.getBAVBeitragAGMitBestand();
            naBAVArbeitnehmerbeitrag.Value = output_Umwandlung.getBAVBeitragANMitBestand();
            // The same employee contribution appears again in the net section's deduction row, so
            // both fields get the same value.
            naBAVArbeitnehmerbeitrag_2.Value = output_Umwandlung.getBAVBeitragANMitBestand();
            naSonstigeBezuege.Value = kundeControl.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuege();
            naGesamtbrutto.Value = output_Umwandlung.getGesamtBrutto();
            naSteuerbrutto.Value = output_Umwandlung.getSteuerBrutto();
            naSVBrutto.Value = output_Umwandlung.getSVBruttoAN();
            naSteuerAbzuege.Value = output_Umwandlung.getSteuerGesamt();
            naSVAbzuege.Value = output_Umwandlung.getSVGesamtAN();
            naNettoverdienst.Value = output_Umwandlung.getNettoverdienst();
            naVLGesamtbeitrag.Value = output_Umwandlung.getVlGesamtBeitrag();

            // These two start from stored values and are adjusted below before display, unlike the
            // other fields.
            decimal sonstigeNettoAbzuege = kundeControl.getPerson(vipa).getLohndaten().getSonstigeNettoAbzuege();
            decimal nettoAuszahlung = output_Umwandlung.getNettoauszahlung();
            // The combined employee and employer pension-fund contribution goes either into other
            // net deductions or into the payout. With employee 100, employer 100, other deductions
            // 50 and payout 2000, a true flag shows 250 and 2000, and a false flag shows 50 and
            // 2200.
            if (personBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung())
            {
                sonstigeNettoAbzuege += output_Umwandlung.getRVBeitragVersorgungswerkAN() + output_Umwandlung.getRVBeitragVersorgungswerkAG();
            }
            else
            {
                nettoAuszahlung += output_Umwandlung.getRVBeitragVersorgungswerkAN() + output_Umwandlung.getRVBeitragVersorgungswerkAG();
            }

            naSonstigeNettoabzuege.Value = sonstigeNettoAbzuege;
            // The employer pension-fund part is added to net earnings in both branches, alongside
            // the employer private health and care insurance subsidy.
            naNettobezuege.Value =kundeControl.getPerson(vipa).getLohndaten().getSonstigeNettoBezuege() + output_Umwandlung.getAGZuschussPKVPPV() + output_Umwandlung.getRVBeitragVersorgungswerkAG();

            naAuszahlungsbetrag.Value = nettoAuszahlung;
        }

        private void detailSteuer_Click(object sender, EventArgs e)
        {
            // The dialog is built from the current output each time it opens and blocks this
            // control until it closes.
            DetailSteuer dSteuer = new DetailSteuer(outputBav.getOutputBAV_VorUmwandlung());
            dSteuer.ShowDialog();
        }

        private void detailSVDaten_Click(object sender, EventArgs e)
        {
            // Besides the output, the social insurance dialog also needs the person data for the
            // stored selector.
            DetailSVDaten dsvdaten = new DetailSVDaten(kundeControl.getPerson(vipa), outputBav.getOutputBAV_VorUmwandlung());
            dsvdaten.ShowDialog();
        }

        private void infoGesamtBrutto_Click(object sender, EventArgs e)
        {
            // openInfoBox comes from the base control; the first argument names the info entry and
            // the other two carry the display text.
            openInfoBox("InfoBAVGRSVGesamtBrutto", "Gesamt-Brutto", "Gesamt-Brutto");
        }

        private void infoNettoverdienst_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGRSVNettoVerdienst", "Netto-Verdienst", "Netto-Verdienst");
        }

        /// <summary>
        /// Designer layout: 16 panels of height 22 stacked at 26-pixel steps (22 plus a 4-pixel
        /// bottom margin), from y 0 to 390. Value fields sit at x 223 with width 88. Rows with a
        /// button shorten the label to 193 so the 22-pixel button fits at x 196. Layout stays
        /// suspended and the inputs stay in BeginInit until every property is set.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            this.panelGehalt = new Infragistics.Win.Misc.UltraPanel();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.naBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.panelVLAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naVLArbeitgeberbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.panelBAVAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitgeberbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.panelBAVGesamtbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitnehmerbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.panelBruttogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeBezuege = new Common_UI.Components.Input.CurrencyInput();
            this.lblSteuerpflichtigesBruttogehalt = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGesamtBrutto = new Infragistics.Win.Misc.UltraPanel();
            this.infoGesamtBrutto = new Common_UI.ButtonControls.InfoButton();
            this.naGesamtbrutto = new Common_UI.Components.Input.CurrencyInput();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.panelAV = new Infragistics.Win.Misc.UltraPanel();
            this.naSteuerbrutto = new Common_UI.Components.Input.CurrencyInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
            this.naSVBrutto = new Common_UI.Components.Input.CurrencyInput();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.panelPflege = new Infragistics.Win.Misc.UltraPanel();
            this.detailSteuer = new Common_UI.ButtonControls.DetailButton();
            this.naSteuerAbzuege = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.panelLSt = new Infragistics.Win.Misc.UltraPanel();
            this.detailSVDaten = new Common_UI.ButtonControls.DetailButton();
            this.naSVAbzuege = new Common_UI.Components.Input.CurrencyInput();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.panelKIST = new Infragistics.Win.Misc.UltraPanel();
            this.infoNettoverdienst = new Common_UI.ButtonControls.InfoButton();
            this.naNettoverdienst = new Common_UI.Components.Input.CurrencyInput();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.panelSoli = new Infragistics.Win.Misc.UltraPanel();
            this.naVLGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.panelNettogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitnehmerbeitrag_2 = new Common_UI.Components.Input.CurrencyInput();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.panelVLGesamt = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeNettoabzuege = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.panelNetto = new Infragistics.Win.Misc.UltraPanel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.naNettobezuege = new Common_UI.Components.Input.CurrencyInput();
            this.panelVLSparleistung = new Infragistics.Win.Misc.UltraPanel();
            this.naAuszahlungsbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.panelGehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).BeginInit();
            this.panelVLAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).BeginInit();
            this.panelBAVAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitgeberbeitrag)).BeginInit();
            this.panelBAVGesamtbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).BeginInit();
            this.panelBruttogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuege)).BeginInit();
            this.pnlGesamtBrutto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbrutto)).BeginInit();
            this.panelAV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbrutto)).BeginInit();
            this.pnlKrankversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSVBrutto)).BeginInit();
            this.panelPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerAbzuege)).BeginInit();
            this.panelLSt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSVAbzuege)).BeginInit();
            this.panelKIST.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoverdienst)).BeginInit();
            this.panelSoli.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtbeitrag)).BeginInit();
            this.panelNettogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag_2)).BeginInit();
            this.panelVLGesamt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeNettoabzuege)).BeginInit();
            this.panelNetto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).BeginInit();
            this.panelVLSparleistung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungsbetrag)).BeginInit();
            this.SuspendLayout();
            // 
            // panelGehalt
            // 
            this.panelGehalt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelGehalt.ClientArea
            // 
            this.panelGehalt.ClientArea.Controls.Add(this.label30);
            this.panelGehalt.ClientArea.Controls.Add(this.naBruttogehalt);
            this.panelGehalt.Location = new System.Drawing.Point(0, 0);
            this.panelGehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelGehalt.Name = "panelGehalt";
            this.panelGehalt.Size = new System.Drawing.Size(316, 22);
            this.panelGehalt.TabIndex = 72;
            // 
            // label30
            // 
            this.label30.BackColor = System.Drawing.Color.Transparent;
            this.label30.Location = new System.Drawing.Point(0, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(217, 22);
            this.label30.TabIndex = 14;
            this.label30.Tag = "labelBold";
            this.label30.Text = "Bruttogehalt";
            // 
            // naBruttogehalt
            // 
            this.naBruttogehalt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBruttogehalt.Appearance = appearance1;
            this.naBruttogehalt.AutoSize = false;
            this.naBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttogehalt.Location = new System.Drawing.Point(223, 0);
            this.naBruttogehalt.MaskInput = "{currency:-9.2}";
            this.naBruttogehalt.Name = "naBruttogehalt";
            this.naBruttogehalt.PromptChar = ' ';
            this.naBruttogehalt.ReadOnly = true;
            this.naBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naBruttogehalt.TabIndex = 13;
            this.naBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naBruttogehalt.TabStop = false;
            this.naBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // panelVLAGZuschuss
            // 
            this.panelVLAGZuschuss.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelVLAGZuschuss.ClientArea
            // 
            this.panelVLAGZuschuss.ClientArea.Controls.Add(this.naVLArbeitgeberbeitrag);
            this.panelVLAGZuschuss.ClientArea.Controls.Add(this.label1);
            this.panelVLAGZuschuss.Location = new System.Drawing.Point(0, 26);
            this.panelVLAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLAGZuschuss.Name = "panelVLAGZuschuss";
            this.panelVLAGZuschuss.Size = new System.Drawing.Size(316, 22);
            this.panelVLAGZuschuss.TabIndex = 71;
            // 
            // naVLArbeitgeberbeitrag
            // 
            this.naVLArbeitgeberbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLArbeitgeberbeitrag.Appearance = appearance2;
            this.naVLArbeitgeberbeitrag.AutoSize = false;
            this.naVLArbeitgeberbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLArbeitgeberbeitrag.Location = new System.Drawing.Point(223, 0);
            this.naVLArbeitgeberbeitrag.MaskInput = "{currency:-9.2}";
            this.naVLArbeitgeberbeitrag.Name = "naVLArbeitgeberbeitrag";
            this.naVLArbeitgeberbeitrag.PromptChar = ' ';
            this.naVLArbeitgeberbeitrag.ReadOnly = true;
            this.naVLArbeitgeberbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naVLArbeitgeberbeitrag.TabIndex = 18;
            this.naVLArbeitgeberbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naVLArbeitgeberbeitrag.TabStop = false;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(217, 22);
            this.label1.TabIndex = 17;
            this.label1.Text = "VL-Arbeitgeberbeitrag";
            // 
            // panelBAVAGZuschuss
            // 
            this.panelBAVAGZuschuss.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelBAVAGZuschuss.ClientArea
            // 
            this.panelBAVAGZuschuss.ClientArea.Controls.Add(this.naBAVArbeitgeberbeitrag);
            this.panelBAVAGZuschuss.ClientArea.Controls.Add(this.label7);
            this.panelBAVAGZuschuss.Location = new System.Drawing.Point(0, 52);
            this.panelBAVAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBAVAGZuschuss.Name = "panelBAVAGZuschuss";
            this.panelBAVAGZuschuss.Size = new System.Drawing.Size(316, 22);
            this.panelBAVAGZuschuss.TabIndex = 73;
            // 
            // naBAVArbeitgeberbeitrag
            // 
            this.naBAVArbeitgeberbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVArbeitgeberbeitrag.Appearance = appearance3;
            this.naBAVArbeitgeberbeitrag.AutoSize = false;
            this.naBAVArbeitgeberbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitgeberbeitrag.Location = new System.Drawing.Point(223, 0);
            this.naBAVArbeitgeberbeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitgeberbeitrag.Name = "naBAVArbeitgeberbeitrag";
            this.naBAVArbeitgeberbeitrag.PromptChar = ' ';
            this.naBAVArbeitgeberbeitrag.ReadOnly = true;
            this.naBAVArbeitgeberbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitgeberbeitrag.TabIndex = 22;
            this.naBAVArbeitgeberbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naBAVArbeitgeberbeitrag.TabStop = false;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(217, 22);
            this.label7.TabIndex = 21;
            this.label7.Text = "bAV-Arbeitgeberbeitrag";
            // 
            // panelBAVGesamtbeitrag
            // 
            this.panelBAVGesamtbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelBAVGesamtbeitrag.ClientArea
            // 
            this.panelBAVGesamtbeitrag.ClientArea.Controls.Add(this.naBAVArbeitnehmerbeitrag);
            this.panelBAVGesamtbeitrag.ClientArea.Controls.Add(this.label9);
            this.panelBAVGesamtbeitrag.Location = new System.Drawing.Point(0, 78);
            this.panelBAVGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBAVGesamtbeitrag.Name = "panelBAVGesamtbeitrag";
            this.panelBAVGesamtbeitrag.Size = new System.Drawing.Size(316, 22);
            this.panelBAVGesamtbeitrag.TabIndex = 74;
            // 
            // naBAVArbeitnehmerbeitrag
            // 
            this.naBAVArbeitnehmerbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVArbeitnehmerbeitrag.Appearance = appearance4;
            this.naBAVArbeitnehmerbeitrag.AutoSize = false;
            this.naBAVArbeitnehmerbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitnehmerbeitrag.Location = new System.Drawing.Point(223, 0);
            this.naBAVArbeitnehmerbeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitnehmerbeitrag.Name = "naBAVArbeitnehmerbeitrag";
            this.naBAVArbeitnehmerbeitrag.PromptChar = ' ';
            this.naBAVArbeitnehmerbeitrag.ReadOnly = true;
            this.naBAVArbeitnehmerbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitnehmerbeitrag.TabIndex = 26;
            this.naBAVArbeitnehmerbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naBAVArbeitnehmerbeitrag.TabStop = false;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(217, 22);
            this.label9.TabIndex = 25;
            this.label9.Text = "bAV-Arbeitnehmerbeitrag";
            // 
            // panelBruttogehalt
            // 
            this.panelBruttogehalt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelBruttogehalt.ClientArea
            // 
            this.panelBruttogehalt.ClientArea.Controls.Add(this.naSonstigeBezuege);
            this.panelBruttogehalt.ClientArea.Controls.Add(this.lblSteuerpflichtigesBruttogehalt);
            this.panelBruttogehalt.Location = new System.Drawing.Point(0, 104);
            this.panelBruttogehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBruttogehalt.Name = "panelBruttogehalt";
            this.panelBruttogehalt.Size = new System.Drawing.Size(316, 22);
            this.panelBruttogehalt.TabIndex = 75;
            // 
            // naSonstigeBezuege
            // 
            this.naSonstigeBezuege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSonstigeBezuege.Appearance = appearance5;
            this.naSonstigeBezuege.AutoSize = false;
            this.naSonstigeBezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeBezuege.Location = new System.Drawing.Point(223, 0);
            this.naSonstigeBezuege.MaskInput = "{currency:-9.2}";
            this.naSonstigeBezuege.Name = "naSonstigeBezuege";
            this.naSonstigeBezuege.PromptChar = ' ';
            this.naSonstigeBezuege.ReadOnly = true;
            this.naSonstigeBezuege.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeBezuege.TabIndex = 30;
            this.naSonstigeBezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSonstigeBezuege.TabStop = false;
            // 
            // lblSteuerpflichtigesBruttogehalt
            // 
            this.lblSteuerpflichtigesBruttogehalt.BackColor = System.Drawing.Color.Transparent;
            this.lblSteuerpflichtigesBruttogehalt.Location = new System.Drawing.Point(0, 0);
            this.lblSteuerpflichtigesBruttogehalt.Name = "lblSteuerpflichtigesBruttogehalt";
            this.lblSteuerpflichtigesBruttogehalt.Size = new System.Drawing.Size(217, 22);
            this.lblSteuerpflichtigesBruttogehalt.TabIndex = 29;
            this.lblSteuerpflichtigesBruttogehalt.Text = "sonstige Bruttobezüge";
            // 
            // pnlGesamtBrutto
            // 
            this.pnlGesamtBrutto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlGesamtBrutto.ClientArea
            // 
            this.pnlGesamtBrutto.ClientArea.Controls.Add(this.infoGesamtBrutto);
            this.pnlGesamtBrutto.ClientArea.Controls.Add(this.naGesamtbrutto);
            this.pnlGesamtBrutto.ClientArea.Controls.Add(this.label14);
            this.pnlGesamtBrutto.Location = new System.Drawing.Point(0, 130);
            this.pnlGesamtBrutto.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlGesamtBrutto.Name = "pnlGesamtBrutto";
            this.pnlGesamtBrutto.Size = new System.Drawing.Size(316, 22);
            this.pnlGesamtBrutto.TabIndex = 76;
            // 
            // infoGesamtBrutto
            // 
            this.infoGesamtBrutto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.infoGesamtBrutto.BackColor = System.Drawing.Color.Red;
            this.infoGesamtBrutto.ForeColor = System.Drawing.Color.Red;
            this.infoGesamtBrutto.Location = new System.Drawing.Point(196, 0);
            this.infoGesamtBrutto.Margin = new System.Windows.Forms.Padding(0);
            this.infoGesamtBrutto.Name = "infoGesamtBrutto";
            this.infoGesamtBrutto.Size = new System.Drawing.Size(22, 22);
            this.infoGesamtBrutto.TabIndex = 35;
            this.infoGesamtBrutto.TabStop = false;
            this.infoGesamtBrutto.Tag = "infoButton";
            this.infoGesamtBrutto.Click += new System.EventHandler(this.infoGesamtBrutto_Click);
            // 
            // naGesamtbrutto
            // 
            this.naGesamtbrutto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtbrutto.Appearance = appearance6;
            this.naGesamtbrutto.AutoSize = false;
            this.naGesamtbrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbrutto.Location = new System.Drawing.Point(223, 0);
            this.naGesamtbrutto.MaskInput = "{currency:-9.2}";
            this.naGesamtbrutto.Name = "naGesamtbrutto";
            this.naGesamtbrutto.PromptChar = ' ';
            this.naGesamtbrutto.ReadOnly = true;
            this.naGesamtbrutto.Size = new System.Drawing.Size(88, 22);
            this.naGesamtbrutto.TabIndex = 34;
            this.naGesamtbrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naGesamtbrutto.TabStop = false;
            this.naGesamtbrutto.Tag = "inputfieldBoldFont";
            // 
            // label14
            // 
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Location = new System.Drawing.Point(0, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(193, 22);
            this.label14.TabIndex = 33;
            this.label14.Tag = "labelBold";
            this.label14.Text = "Gesamt-Brutto";
            // 
            // panelAV
            // 
            this.panelAV.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelAV.ClientArea
            // 
            this.panelAV.ClientArea.Controls.Add(this.naSteuerbrutto);
            this.panelAV.ClientArea.Controls.Add(this.label16);
            this.panelAV.Location = new System.Drawing.Point(0, 156);
            this.panelAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelAV.Name = "panelAV";
            this.panelAV.Size = new System.Drawing.Size(316, 22);
            this.panelAV.TabIndex = 77;
            // 
            // naSteuerbrutto
            // 
            this.naSteuerbrutto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSteuerbrutto.Appearance = appearance7;
            this.naSteuerbrutto.AutoSize = false;
            this.naSteuerbrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuerbrutto.Location = new System.Drawing.Point(223, 0);
            this.naSteuerbrutto.MaskInput = "{currency:-9.2}";
            this.naSteuerbrutto.Name = "naSteuerbrutto";
            this.naSteuerbrutto.PromptChar = ' ';
            this.naSteuerbrutto.ReadOnly = true;
            this.naSteuerbrutto.Size = new System.Drawing.Size(88, 22);
            this.naSteuerbrutto.TabIndex = 38;
            this.naSteuerbrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSteuerbrutto.TabStop = false;
            this.naSteuerbrutto.Tag = "inputfieldBoldFont";
            // 
            // label16
            // 
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Location = new System.Drawing.Point(0, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(217, 22);
            this.label16.TabIndex = 37;
            this.label16.Tag = "labelBold";
            this.label16.Text = "Steuer-Brutto";
            // 
            // pnlKrankversicherung
            // 
            this.pnlKrankversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlKrankversicherung.ClientArea
            // 
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.naSVBrutto);
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.label18);
            this.pnlKrankversicherung.Location = new System.Drawing.Point(0, 182);
            this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlKrankversicherung.Name = "pnlKrankversicherung";
            this.pnlKrankversicherung.Size = new System.Drawing.Size(316, 22);
            this.pnlKrankversicherung.TabIndex = 78;
            // 
            // naSVBrutto
            // 
            this.naSVBrutto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSVBrutto.Appearance = appearance8;
            this.naSVBrutto.AutoSize = false;
            this.naSVBrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSVBrutto.Location = new System.Drawing.Point(223, 0);
            this.naSVBrutto.MaskInput = "{currency:-9.2}";
            this.naSVBrutto.Name = "naSVBrutto";
            this.naSVBrutto.PromptChar = ' ';
            this.naSVBrutto.ReadOnly = true;
            this.naSVBrutto.Size = new System.Drawing.Size(88, 22);
            this.naSVBrutto.TabIndex = 43;
            this.naSVBrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSVBrutto.TabStop = false;
            this.naSVBrutto.Tag = "inputfieldBoldFont";
            // 
            // label18
            // 
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Location = new System.Drawing.Point(0, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(217, 22);
            this.label18.TabIndex = 41;
            this.label18.Tag = "labelBold";
            this.label18.Text = "SV-Brutto";
            // 
            // panelPflege
            // 
            this.panelPflege.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelPflege.ClientArea
            // 
            this.panelPflege.ClientArea.Controls.Add(this.detailSteuer);
            this.panelPflege.ClientArea.Controls.Add(this.naSteuerAbzuege);
            this.panelPflege.ClientArea.Controls.Add(this.label6);
            this.panelPflege.Location = new System.Drawing.Point(0, 208);
            this.panelPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelPflege.Name = "panelPflege";
            this.panelPflege.Size = new System.Drawing.Size(316, 22);
            this.panelPflege.TabIndex = 86;
            // 
            // detailSteuer
            // 
            this.detailSteuer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.detailSteuer.BackColor = System.Drawing.Color.Green;
            this.detailSteuer.ForeColor = System.Drawing.Color.Green;
            this.detailSteuer.Location = new System.Drawing.Point(196, 0);
            this.detailSteuer.Name = "detailSteuer";
            this.detailSteuer.Size = new System.Drawing.Size(22, 22);
            this.detailSteuer.TabIndex = 69;
            this.detailSteuer.TabStop = false;
            this.detailSteuer.Tag = "detailButton";
            this.detailSteuer.Click += new System.EventHandler(this.detailSteuer_Click);
            // 
            // naSteuerAbzuege
            // 
            this.naSteuerAbzuege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSteuerAbzuege.Appearance = appearance9;
            this.naSteuerAbzuege.AutoSize = false;
            this.naSteuerAbzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuerAbzuege.Location = new System.Drawing.Point(223, 0);
            this.naSteuerAbzuege.MaskInput = "{currency:-9.2}";
            this.naSteuerAbzuege.Name = "naSteuerAbzuege";
            this.naSteuerAbzuege.PromptChar = ' ';
            this.naSteuerAbzuege.ReadOnly = true;
            this.naSteuerAbzuege.Size = new System.Drawing.Size(88, 22);
            this.naSteuerAbzuege.TabIndex = 43;
            this.naSteuerAbzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSteuerAbzuege.TabStop = false;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(193, 22);
            this.label6.TabIndex = 41;
            this.label6.Text = "abzgl. steuerrechtliche Abzüge";
            // 
            // panelLSt
            // 
            this.panelLSt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelLSt.ClientArea
            // 
            this.panelLSt.ClientArea.Controls.Add(this.detailSVDaten);
            this.panelLSt.ClientArea.Controls.Add(this.naSVAbzuege);
            this.panelLSt.ClientArea.Controls.Add(this.label25);
            this.panelLSt.Location = new System.Drawing.Point(0, 234);
            this.panelLSt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelLSt.Name = "panelLSt";
            this.panelLSt.Size = new System.Drawing.Size(316, 22);
            this.panelLSt.TabIndex = 79;
            // 
            // detailSVDaten
            // 
            this.detailSVDaten.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.detailSVDaten.BackColor = System.Drawing.Color.Green;
            this.detailSVDaten.ForeColor = System.Drawing.Color.Green;
            this.detailSVDaten.Location = new System.Drawing.Point(196, 0);
            this.detailSVDaten.Name = "detailSVDaten";
            this.detailSVDaten.Size = new System.Drawing.Size(22, 22);
            this.detailSVDaten.TabIndex = 70;
            this.detailSVDaten.TabStop = false;
            this.detailSVDaten.Tag = "detailButton";
            this.detailSVDaten.Click += new System.EventHandler(this.detailSVDaten_Click);
            // 
            // naSVAbzuege
            // 
            this.naSVAbzuege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSVAbzuege.Appearance = appearance10;
            this.naSVAbzuege.AutoSize = false;
            this.naSVAbzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSVAbzuege.Location = new System.Drawing.Point(223, 0);
            this.naSVAbzuege.MaskInput = "{currency:-9.2}";
            this.naSVAbzuege.Name = "naSVAbzuege";
            this.naSVAbzuege.PromptChar = ' ';
            this.naSVAbzuege.ReadOnly = true;
            this.naSVAbzuege.Size = new System.Drawing.Size(88, 22);
            this.naSVAbzuege.TabIndex = 46;
            this.naSVAbzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSVAbzuege.TabStop = false;
            // 
            // label25
            // 
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Location = new System.Drawing.Point(0, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(193, 22);
            this.label25.TabIndex = 45;
            this.label25.Text = "abzgl. SV-rechtliche Abzüge";
            // 
            // panelKIST
            // 
            this.panelKIST.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelKIST.ClientArea
            // 
            this.panelKIST.ClientArea.Controls.Add(this.infoNettoverdienst);
            this.panelKIST.ClientArea.Controls.Add(this.naNettoverdienst);
            this.panelKIST.ClientArea.Controls.Add(this.label23);
            this.panelKIST.Location = new System.Drawing.Point(0, 260);
            this.panelKIST.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelKIST.Name = "panelKIST";
            this.panelKIST.Size = new System.Drawing.Size(316, 22);
            this.panelKIST.TabIndex = 80;
            // 
            // infoNettoverdienst
            // 
            this.infoNettoverdienst.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.infoNettoverdienst.BackColor = System.Drawing.Color.Red;
            this.infoNettoverdienst.ForeColor = System.Drawing.Color.Red;
            this.infoNettoverdienst.Location = new System.Drawing.Point(196, 0);
            this.infoNettoverdienst.Margin = new System.Windows.Forms.Padding(0);
            this.infoNettoverdienst.Name = "infoNettoverdienst";
            this.infoNettoverdienst.Size = new System.Drawing.Size(22, 22);
            this.infoNettoverdienst.TabIndex = 51;
            this.infoNettoverdienst.TabStop = false;
            this.infoNettoverdienst.Tag = "infoButton";
            this.infoNettoverdienst.Click += new System.EventHandler(this.infoNettoverdienst_Click);
            // 
            // naNettoverdienst
            // 
            this.naNettoverdienst.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettoverdienst.Appearance = appearance11;
            this.naNettoverdienst.AutoSize = false;
            this.naNettoverdienst.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoverdienst.Location = new System.Drawing.Point(223, 0);
            this.naNettoverdienst.MaskInput = "{currency:-9.2}";
            this.naNettoverdienst.Name = "naNettoverdienst";
            this.naNettoverdienst.PromptChar = ' ';
            this.naNettoverdienst.ReadOnly = true;
            this.naNettoverdienst.Size = new System.Drawing.Size(88, 22);
            this.naNettoverdienst.TabIndex = 50;
            this.naNettoverdienst.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naNettoverdienst.TabStop = false;
            this.naNettoverdienst.Tag = "inputfieldBoldFont";
            // 
            // label23
            // 
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Location = new System.Drawing.Point(0, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(193, 22);
            this.label23.TabIndex = 49;
            this.label23.Tag = "labelBold";
            this.label23.Text = "Netto-Verdienst";
            // 
            // panelSoli
            // 
            this.panelSoli.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelSoli.ClientArea
            // 
            this.panelSoli.ClientArea.Controls.Add(this.naVLGesamtbeitrag);
            this.panelSoli.ClientArea.Controls.Add(this.label21);
            this.panelSoli.Location = new System.Drawing.Point(0, 286);
            this.panelSoli.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelSoli.Name = "panelSoli";
            this.panelSoli.Size = new System.Drawing.Size(316, 22);
            this.panelSoli.TabIndex = 81;
            // 
            // naVLGesamtbeitrag
            // 
            this.naVLGesamtbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLGesamtbeitrag.Appearance = appearance12;
            this.naVLGesamtbeitrag.AutoSize = false;
            this.naVLGesamtbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLGesamtbeitrag.Location = new System.Drawing.Point(223, 0);
            this.naVLGesamtbeitrag.MaskInput = "{currency:-9.2}";
            this.naVLGesamtbeitrag.Name = "naVLGesamtbeitrag";
            this.naVLGesamtbeitrag.PromptChar = ' ';
            this.naVLGesamtbeitrag.ReadOnly = true;
            this.naVLGesamtbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naVLGesamtbeitrag.TabIndex = 54;
            this.naVLGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naVLGesamtbeitrag.TabStop = false;
            // 
            // label21
            // 
            this.label21.BackColor = System.Drawing.Color.Transparent;
            this.label21.Location = new System.Drawing.Point(0, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(217, 22);
            this.label21.TabIndex = 53;
            this.label21.Text = "abzgl. VL-Gesamtbeitrag";
            // 
            // panelNettogehalt
            // 
            this.panelNettogehalt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelNettogehalt.ClientArea
            // 
            this.panelNettogehalt.ClientArea.Controls.Add(this.naBAVArbeitnehmerbeitrag_2);
            this.panelNettogehalt.ClientArea.Controls.Add(this.label19);
            this.panelNettogehalt.Location = new System.Drawing.Point(0, 312);
            this.panelNettogehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelNettogehalt.Name = "panelNettogehalt";
            this.panelNettogehalt.Size = new System.Drawing.Size(316, 22);
            this.panelNettogehalt.TabIndex = 82;
            // 
            // naBAVArbeitnehmerbeitrag_2
            // 
            this.naBAVArbeitnehmerbeitrag_2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVArbeitnehmerbeitrag_2.Appearance = appearance13;
            this.naBAVArbeitnehmerbeitrag_2.AutoSize = false;
            this.naBAVArbeitnehmerbeitrag_2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitnehmerbeitrag_2.Location = new System.Drawing.Point(223, 0);
            this.naBAVArbeitnehmerbeitrag_2.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitnehmerbeitrag_2.Name = "naBAVArbeitnehmerbeitrag_2";
            this.naBAVArbeitnehmerbeitrag_2.PromptChar = ' ';
            this.naBAVArbeitnehmerbeitrag_2.ReadOnly = true;
            this.naBAVArbeitnehmerbeitrag_2.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitnehmerbeitrag_2.TabIndex = 63;
            this.naBAVArbeitnehmerbeitrag_2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naBAVArbeitnehmerbeitrag_2.TabStop = false;
            // 
            // label19
            // 
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.Location = new System.Drawing.Point(0, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(217, 22);
            this.label19.TabIndex = 62;
            this.label19.Text = "abzgl. bAV-Arbeitnehmerbeitrag";
            // 
            // panelVLGesamt
            // 
            this.panelVLGesamt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelVLGesamt.ClientArea
            // 
            this.panelVLGesamt.ClientArea.Controls.Add(this.naSonstigeNettoabzuege);
            this.panelVLGesamt.ClientArea.Controls.Add(this.label11);
            this.panelVLGesamt.Location = new System.Drawing.Point(0, 338);
            this.panelVLGesamt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLGesamt.Name = "panelVLGesamt";
            this.panelVLGesamt.Size = new System.Drawing.Size(316, 22);
            this.panelVLGesamt.TabIndex = 83;
            // 
            // naSonstigeNettoabzuege
            // 
            this.naSonstigeNettoabzuege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSonstigeNettoabzuege.Appearance = appearance14;
            this.naSonstigeNettoabzuege.AutoSize = false;
            this.naSonstigeNettoabzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeNettoabzuege.Location = new System.Drawing.Point(223, 0);
            this.naSonstigeNettoabzuege.MaskInput = "{currency:-9.2}";
            this.naSonstigeNettoabzuege.Name = "naSonstigeNettoabzuege";
            this.naSonstigeNettoabzuege.PromptChar = ' ';
            this.naSonstigeNettoabzuege.ReadOnly = true;
            this.naSonstigeNettoabzuege.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeNettoabzuege.TabIndex = 61;
            this.naSonstigeNettoabzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naSonstigeNettoabzuege.TabStop = false;
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Location = new System.Drawing.Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(217, 22);
            this.label11.TabIndex = 60;
            this.label11.Text = "abzgl. sonstige Nettoabzüge";
            // 
            // panelNetto
            // 
            this.panelNetto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelNetto.ClientArea
            // 
            this.panelNetto.ClientArea.Controls.Add(this.label15);
            this.panelNetto.ClientArea.Controls.Add(this.naNettobezuege);
            this.panelNetto.Location = new System.Drawing.Point(0, 364);
            this.panelNetto.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelNetto.Name = "panelNetto";
            this.panelNetto.Size = new System.Drawing.Size(316, 22);
            this.panelNetto.TabIndex = 84;
            // 
            // label15
            // 
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Location = new System.Drawing.Point(0, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(217, 22);
            this.label15.TabIndex = 62;
            this.label15.Text = "zzgl. Nettobezüge";
            // 
            // naNettobezuege
            // 
            this.naNettobezuege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettobezuege.Appearance = appearance15;
            this.naNettobezuege.AutoSize = false;
            this.naNettobezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettobezuege.Location = new System.Drawing.Point(223, 0);
            this.naNettobezuege.MaskInput = "{currency:-9.2}";
            this.naNettobezuege.Name = "naNettobezuege";
            this.naNettobezuege.PromptChar = ' ';
            this.naNettobezuege.ReadOnly = true;
            this.naNettobezuege.Size = new System.Drawing.Size(88, 22);
            this.naNettobezuege.TabIndex = 66;
            this.naNettobezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naNettobezuege.TabStop = false;
            // 
            // panelVLSparleistung
            // 
            this.panelVLSparleistung.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panelVLSparleistung.ClientArea
            // 
            this.panelVLSparleistung.ClientArea.Controls.Add(this.naAuszahlungsbetrag);
            this.panelVLSparleistung.ClientArea.Controls.Add(this.label13);
            this.panelVLSparleistung.Location = new System.Drawing.Point(0, 390);
            this.panelVLSparleistung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLSparleistung.Name = "panelVLSparleistung";
            this.panelVLSparleistung.Size = new System.Drawing.Size(316, 22);
            this.panelVLSparleistung.TabIndex = 85;
            // 
            // naAuszahlungsbetrag
            // 
            this.naAuszahlungsbetrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naAuszahlungsbetrag.Appearance = appearance16;
            this.naAuszahlungsbetrag.AutoSize = false;
            this.naAuszahlungsbetrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAuszahlungsbetrag.Location = new System.Drawing.Point(223, 0);
            this.naAuszahlungsbetrag.MaskInput = "{currency:-9.2}";
            this.naAuszahlungsbetrag.Name = "naAuszahlungsbetrag";
            this.naAuszahlungsbetrag.PromptChar = ' ';
            this.naAuszahlungsbetrag.ReadOnly = true;
            this.naAuszahlungsbetrag.Size = new System.Drawing.Size(88, 22);
            this.naAuszahlungsbetrag.TabIndex = 67;
            this.naAuszahlungsbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ControlWithinControl;
            this.naAuszahlungsbetrag.TabStop = false;
            this.naAuszahlungsbetrag.Tag = "inputfieldBoldFont";
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Location = new System.Drawing.Point(0, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(217, 22);
            this.label13.TabIndex = 66;
            this.label13.Tag = "labelBold";
            this.label13.Text = "Auszahlungsbetrag";
            // 
            // UCAktuell
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panelGehalt);
            this.Controls.Add(this.panelVLAGZuschuss);
            this.Controls.Add(this.panelBAVAGZuschuss);
            this.Controls.Add(this.panelBAVGesamtbeitrag);
            this.Controls.Add(this.panelBruttogehalt);
            this.Controls.Add(this.pnlGesamtBrutto);
            this.Controls.Add(this.panelAV);
            this.Controls.Add(this.pnlKrankversicherung);
            this.Controls.Add(this.panelPflege);
            this.Controls.Add(this.panelLSt);
            this.Controls.Add(this.panelKIST);
            this.Controls.Add(this.panelSoli);
            this.Controls.Add(this.panelNettogehalt);
            this.Controls.Add(this.panelVLGesamt);
            this.Controls.Add(this.panelNetto);
            this.Controls.Add(this.panelVLSparleistung);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCAktuell";
            this.Size = new System.Drawing.Size(321, 418);
            this.Tag = "transparent";
            this.panelGehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).EndInit();
            this.panelVLAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).EndInit();
            this.panelBAVAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitgeberbeitrag)).EndInit();
            this.panelBAVGesamtbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).EndInit();
            this.panelBruttogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuege)).EndInit();
            this.pnlGesamtBrutto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbrutto)).EndInit();
            this.panelAV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbrutto)).EndInit();
            this.pnlKrankversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSVBrutto)).EndInit();
            this.panelPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerAbzuege)).EndInit();
            this.panelLSt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSVAbzuege)).EndInit();
            this.panelKIST.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettoverdienst)).EndInit();
            this.panelSoli.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtbeitrag)).EndInit();
            this.panelNettogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag_2)).EndInit();
            this.panelVLGesamt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeNettoabzuege)).EndInit();
            this.panelNetto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).EndInit();
            this.panelVLSparleistung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungsbetrag)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
