/*
 * Shows a read-only monthly pay breakdown for one person after a salary conversion, with one
 * currency field per figure. InitializeComponent builds a column of panels, each holding one
 * field, and two of the panels also hold detail buttons. setData must be called before anything
 * else. It stores the customer, the person key and the calculation output, and it fills every
 * field, mostly from the output after conversion. The two click handlers reuse the stored state to
 * open modal detail dialogs.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_UI.BAVGR2.ApplicationFrames;

namespace Tool_UI.BAVGR2.CustomControls
{
    public class UCVorschlag : UIBasisControl
    {
        /// <summary>
        /// Person key set by setData; used to select the person in kunde and the BAVGR person
        /// settings in the scenario.
        /// </summary>
        private VIPA vipa;
        private Kunde kunde;
        /// <summary>
        /// Taken from kunde in setData by a hard cast, so a customer whose scenario is another type
        /// throws InvalidCastException there.
        /// </summary>
        private BAVGRSzenario2 szenario;
        private PersonBAVGR personBAVGR;
        /// <summary>
        /// Calculation result; the detail dialogs read its after-conversion part again when they
        /// are opened.
        /// </summary>
        private IOutputBAV outputBav;
        private Common_UI.Components.Input.CurrencyInput naNettobezuege;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panelGehalt;
        private Common_UI.Components.Input.CurrencyInput naBruttogehalt;
        private Infragistics.Win.Misc.UltraPanel panelVLAGZuschuss;
        private Common_UI.Components.Input.CurrencyInput naVLArbeitgeberbeitrag;
        private Infragistics.Win.Misc.UltraPanel panelBAVAGZuschuss;
        private Infragistics.Win.Misc.UltraPanel panelBAVGesamtbeitrag;
        private Infragistics.Win.Misc.UltraPanel panelBruttogehalt;
        private Common_UI.Components.Input.CurrencyInput naBAVArbeitgeberbeitrag;
        private Common_UI.Components.Input.CurrencyInput naBAVArbeitnehmerbeitrag;
        private Common_UI.Components.Input.CurrencyInput naSonstigeBezuege;
        private Infragistics.Win.Misc.UltraPanel pnlGesamtBrutto;
        private Infragistics.Win.Misc.UltraPanel panelAV;
        private Infragistics.Win.Misc.UltraPanel pnlKrankversicherung;
        private Common_UI.Components.Input.CurrencyInput naGesamtbrutto;
        private Common_UI.Components.Input.CurrencyInput naSteuerbrutto;
        private Common_UI.Components.Input.CurrencyInput naSVBrutto;
        private Infragistics.Win.Misc.UltraPanel panelLSt;
        private Common_UI.Components.Input.CurrencyInput naSVAbzuege;
        private Infragistics.Win.Misc.UltraPanel panelKIST;
        private Common_UI.Components.Input.CurrencyInput naNettoverdienst;
        private Infragistics.Win.Misc.UltraPanel panelSoli;
        private Common_UI.Components.Input.CurrencyInput naVLGesamtbeitrag;
        private Infragistics.Win.Misc.UltraPanel panelNettogehalt;
        private Common_UI.Components.Input.CurrencyInput naBAVArbeitnehmerbeitrag_2;
        private Infragistics.Win.Misc.UltraPanel panelVLGesamt;
        private Common_UI.Components.Input.CurrencyInput naSonstigeNettoabzuege;
        private Infragistics.Win.Misc.UltraPanel panelNetto;
        private Infragistics.Win.Misc.UltraPanel panelVLSparleistung;
        private Common_UI.Components.Input.CurrencyInput naAuszahlungsbetrag;
        private Infragistics.Win.Misc.UltraPanel panelPflege;
        private Common_UI.Components.Input.CurrencyInput naSteuerAbzuege;
        private Common_UI.ButtonControls.DetailButton detailSteuer;
        private Common_UI.ButtonControls.DetailButton detailSVDaten;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private System.ComponentModel.IContainer components;

        public UCVorschlag()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Overwrites all stored state and refills every field, so calling it again simply shows
        /// the new data.
        /// </summary>
        public void setData(VIPA vipa1, Kunde kunde1, IOutputBAV outputBav1)
        {
            vipa = vipa1;
            kunde = kunde1;
            szenario = (BAVGRSzenario2)kunde1.getSzenario();
            personBAVGR = szenario.getPersonBAVGR(vipa);
            outputBav = outputBav1;

            // Every output-based figure on this view comes from this after-conversion result.
            IOutputBAV_Umwandlung outputBAV_NachUmwandlung = outputBav.getOutputBAV_NachUmwandlung();

            // Shows a monthly figure by dividing the yearly gross by the number of salaries, e.g.
            // 42000 / 12 = 3500.
            this.naBruttogehalt.Value = kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert()/
                                        kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
            this.naVLArbeitgeberbeitrag.Value = outputBAV_NachUmwandlung.getVLBeitragAG();
            this.naBAVArbeitgeberbeitrag.Value = outputBAV_NachUmwandlung.getBAVBeitragAGMitBestand();
            this.naBAVArbeitnehmerbeitrag.Value = outputBAV_NachUmwandlung.getBAVBeitragANMitBestand();
            // The same employee bAV contribution is shown a second time further down the column.
            this.naBAVArbeitnehmerbeitrag_2.Value = outputBAV_NachUmwandlung.getBAVBeitragANMitBestand();
            this.naSonstigeBezuege.Value = kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuege();
            this.naGesamtbrutto.Value = outputBAV_NachUmwandlung.getGesamtBrutto();

            this.naSteuerbrutto.Value = outputBAV_NachUmwandlung.getSteuerBrutto();
            this.naSVBrutto.Value = outputBAV_NachUmwandlung.getSVBruttoAN();
            this.naSteuerAbzuege.Value = outputBAV_NachUmwandlung.getSteuerGesamt();
            this.naSVAbzuege.Value = outputBAV_NachUmwandlung.getSVGesamtAN();
            this.naNettoverdienst.Value = outputBAV_NachUmwandlung.getNettoverdienst();
            this.naVLGesamtbeitrag.Value = outputBAV_NachUmwandlung.getVlGesamtBeitrag();
            decimal sonstigeAbzuege = kunde.getPerson(vipa).getLohndaten().getSonstigeNettoAbzuege();
            decimal nettoAuszahlung = outputBAV_NachUmwandlung.getNettoauszahlung();
            // The employee and employer pension-scheme contributions land either in other net
            // deductions or in the payout. With AN 100, AG 100, other deductions 50 and payout
            // 2000: if true, deductions become 250 and payout stays 2000; if false, deductions
            // stay 50 and payout becomes 2200.
            if (personBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung())
            {
                sonstigeAbzuege += outputBAV_NachUmwandlung.getRVBeitragVersorgungswerkAN() + outputBAV_NachUmwandlung.getRVBeitragVersorgungswerkAG();
            }
            else
            {
                nettoAuszahlung += outputBAV_NachUmwandlung.getRVBeitragVersorgungswerkAN() + outputBAV_NachUmwandlung.getRVBeitragVersorgungswerkAG();
            }
            this.naSonstigeNettoabzuege.Value = sonstigeAbzuege;
            // The employer pension-scheme contribution is added here whichever branch ran above.
            this.naNettobezuege.Value = kunde.getPerson(vipa).getLohndaten().getSonstigeNettoBezuege() + 
                                        outputBAV_NachUmwandlung.getAGZuschussPKVPPV() + outputBAV_NachUmwandlung.getRVBeitragVersorgungswerkAG(); 
            this.naAuszahlungsbetrag.Value = nettoAuszahlung;
        }

        /// <summary>
        /// Needs setData to have run first; before that outputBav is null and the call throws
        /// NullReferenceException.
        /// </summary>
        private void detailSteuer_Click(object sender, EventArgs e)
        {
            new DetailSteuer(outputBav.getOutputBAV_NachUmwandlung()).ShowDialog();
        }

        private void detailSVDaten_Click(object sender, EventArgs e)
        {
            // Passes the person as well, so both kunde and vipa must already be set by setData.
            new DetailSVDaten(kunde.getPerson(vipa), outputBav.getOutputBAV_NachUmwandlung()).ShowDialog();
        }

        /// <summary>
        /// Adds sixteen 124×22 panels to the client area of flowLayoutPanel1, and
        /// ultraFlowLayoutManager1 stacks them with a vertical gap of 4. Each panel holds a
        /// read-only currency field; the tax-deduction and social-insurance-deduction panels also
        /// get a detail button at the left edge, wired to the click handlers. Layout is suspended
        /// at the start and resumed at the end so the panels are not laid out while they are still
        /// being filled.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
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
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panelGehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.panelVLAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naVLArbeitgeberbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.panelBAVAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitgeberbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.panelBAVGesamtbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitnehmerbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.panelBruttogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeBezuege = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGesamtBrutto = new Infragistics.Win.Misc.UltraPanel();
            this.naGesamtbrutto = new Common_UI.Components.Input.CurrencyInput();
            this.panelAV = new Infragistics.Win.Misc.UltraPanel();
            this.naSteuerbrutto = new Common_UI.Components.Input.CurrencyInput();
            this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
            this.naSVBrutto = new Common_UI.Components.Input.CurrencyInput();
            this.panelPflege = new Infragistics.Win.Misc.UltraPanel();
            this.detailSteuer = new Common_UI.ButtonControls.DetailButton();
            this.naSteuerAbzuege = new Common_UI.Components.Input.CurrencyInput();
            this.panelLSt = new Infragistics.Win.Misc.UltraPanel();
            this.detailSVDaten = new Common_UI.ButtonControls.DetailButton();
            this.naSVAbzuege = new Common_UI.Components.Input.CurrencyInput();
            this.panelKIST = new Infragistics.Win.Misc.UltraPanel();
            this.naNettoverdienst = new Common_UI.Components.Input.CurrencyInput();
            this.panelSoli = new Infragistics.Win.Misc.UltraPanel();
            this.naVLGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.panelNettogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVArbeitnehmerbeitrag_2 = new Common_UI.Components.Input.CurrencyInput();
            this.panelVLGesamt = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeNettoabzuege = new Common_UI.Components.Input.CurrencyInput();
            this.panelNetto = new Infragistics.Win.Misc.UltraPanel();
            this.naNettobezuege = new Common_UI.Components.Input.CurrencyInput();
            this.panelVLSparleistung = new Infragistics.Win.Misc.UltraPanel();
            this.naAuszahlungsbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panelGehalt.ClientArea.SuspendLayout();
            this.panelGehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).BeginInit();
            this.panelVLAGZuschuss.ClientArea.SuspendLayout();
            this.panelVLAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).BeginInit();
            this.panelBAVAGZuschuss.ClientArea.SuspendLayout();
            this.panelBAVAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitgeberbeitrag)).BeginInit();
            this.panelBAVGesamtbeitrag.ClientArea.SuspendLayout();
            this.panelBAVGesamtbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).BeginInit();
            this.panelBruttogehalt.ClientArea.SuspendLayout();
            this.panelBruttogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuege)).BeginInit();
            this.pnlGesamtBrutto.ClientArea.SuspendLayout();
            this.pnlGesamtBrutto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbrutto)).BeginInit();
            this.panelAV.ClientArea.SuspendLayout();
            this.panelAV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbrutto)).BeginInit();
            this.pnlKrankversicherung.ClientArea.SuspendLayout();
            this.pnlKrankversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSVBrutto)).BeginInit();
            this.panelPflege.ClientArea.SuspendLayout();
            this.panelPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerAbzuege)).BeginInit();
            this.panelLSt.ClientArea.SuspendLayout();
            this.panelLSt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSVAbzuege)).BeginInit();
            this.panelKIST.ClientArea.SuspendLayout();
            this.panelKIST.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoverdienst)).BeginInit();
            this.panelSoli.ClientArea.SuspendLayout();
            this.panelSoli.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtbeitrag)).BeginInit();
            this.panelNettogehalt.ClientArea.SuspendLayout();
            this.panelNettogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag_2)).BeginInit();
            this.panelVLGesamt.ClientArea.SuspendLayout();
            this.panelVLGesamt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeNettoabzuege)).BeginInit();
            this.panelNetto.ClientArea.SuspendLayout();
            this.panelNetto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).BeginInit();
            this.panelVLSparleistung.ClientArea.SuspendLayout();
            this.panelVLSparleistung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungsbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelGehalt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelVLAGZuschuss);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelBAVAGZuschuss);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelBAVGesamtbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelBruttogehalt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGesamtBrutto);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelAV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKrankversicherung);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelPflege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelLSt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelKIST);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelSoli);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelNettogehalt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelVLGesamt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelNetto);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelVLSparleistung);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(127, 427);
            this.flowLayoutPanel1.TabIndex = 68;
            // 
            // panelGehalt
            // 
            this.panelGehalt.ClientArea.Controls.Add(this.naBruttogehalt);
            this.panelGehalt.Location = new System.Drawing.Point(2, 4);
            this.panelGehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelGehalt.Name = "panelGehalt";
            this.panelGehalt.Size = new System.Drawing.Size(124, 22);
            this.panelGehalt.TabIndex = 1;
            // 
            // naBruttogehalt
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBruttogehalt.Appearance = appearance1;
            this.naBruttogehalt.AutoSize = false;
            this.naBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttogehalt.Location = new System.Drawing.Point(27, 0);
            this.naBruttogehalt.MaskInput = "{currency:-9.2}";
            this.naBruttogehalt.Name = "naBruttogehalt";
            this.naBruttogehalt.PromptChar = ' ';
            this.naBruttogehalt.ReadOnly = true;
            this.naBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naBruttogehalt.TabIndex = 13;
            this.naBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBruttogehalt.TabStop = false;
            this.naBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // panelVLAGZuschuss
            // 
            this.panelVLAGZuschuss.ClientArea.Controls.Add(this.naVLArbeitgeberbeitrag);
            this.panelVLAGZuschuss.Location = new System.Drawing.Point(2, 30);
            this.panelVLAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLAGZuschuss.Name = "panelVLAGZuschuss";
            this.panelVLAGZuschuss.Size = new System.Drawing.Size(124, 22);
            this.panelVLAGZuschuss.TabIndex = 0;
            // 
            // naVLArbeitgeberbeitrag
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVLArbeitgeberbeitrag.Appearance = appearance2;
            this.naVLArbeitgeberbeitrag.AutoSize = false;
            this.naVLArbeitgeberbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLArbeitgeberbeitrag.Location = new System.Drawing.Point(27, 0);
            this.naVLArbeitgeberbeitrag.MaskInput = "{currency:-9.2}";
            this.naVLArbeitgeberbeitrag.Name = "naVLArbeitgeberbeitrag";
            this.naVLArbeitgeberbeitrag.PromptChar = ' ';
            this.naVLArbeitgeberbeitrag.ReadOnly = true;
            this.naVLArbeitgeberbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naVLArbeitgeberbeitrag.TabIndex = 18;
            this.naVLArbeitgeberbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLArbeitgeberbeitrag.TabStop = false;
            // 
            // panelBAVAGZuschuss
            // 
            this.panelBAVAGZuschuss.ClientArea.Controls.Add(this.naBAVArbeitgeberbeitrag);
            this.panelBAVAGZuschuss.Location = new System.Drawing.Point(2, 56);
            this.panelBAVAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBAVAGZuschuss.Name = "panelBAVAGZuschuss";
            this.panelBAVAGZuschuss.Size = new System.Drawing.Size(124, 22);
            this.panelBAVAGZuschuss.TabIndex = 1;
            // 
            // naBAVArbeitgeberbeitrag
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBAVArbeitgeberbeitrag.Appearance = appearance3;
            this.naBAVArbeitgeberbeitrag.AutoSize = false;
            this.naBAVArbeitgeberbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitgeberbeitrag.Location = new System.Drawing.Point(27, 0);
            this.naBAVArbeitgeberbeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitgeberbeitrag.Name = "naBAVArbeitgeberbeitrag";
            this.naBAVArbeitgeberbeitrag.PromptChar = ' ';
            this.naBAVArbeitgeberbeitrag.ReadOnly = true;
            this.naBAVArbeitgeberbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitgeberbeitrag.TabIndex = 22;
            this.naBAVArbeitgeberbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVArbeitgeberbeitrag.TabStop = false;
            // 
            // panelBAVGesamtbeitrag
            // 
            this.panelBAVGesamtbeitrag.ClientArea.Controls.Add(this.naBAVArbeitnehmerbeitrag);
            this.panelBAVGesamtbeitrag.Location = new System.Drawing.Point(2, 82);
            this.panelBAVGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBAVGesamtbeitrag.Name = "panelBAVGesamtbeitrag";
            this.panelBAVGesamtbeitrag.Size = new System.Drawing.Size(124, 22);
            this.panelBAVGesamtbeitrag.TabIndex = 2;
            // 
            // naBAVArbeitnehmerbeitrag
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBAVArbeitnehmerbeitrag.Appearance = appearance4;
            this.naBAVArbeitnehmerbeitrag.AutoSize = false;
            this.naBAVArbeitnehmerbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitnehmerbeitrag.Location = new System.Drawing.Point(27, 0);
            this.naBAVArbeitnehmerbeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitnehmerbeitrag.Name = "naBAVArbeitnehmerbeitrag";
            this.naBAVArbeitnehmerbeitrag.PromptChar = ' ';
            this.naBAVArbeitnehmerbeitrag.ReadOnly = true;
            this.naBAVArbeitnehmerbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitnehmerbeitrag.TabIndex = 26;
            this.naBAVArbeitnehmerbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVArbeitnehmerbeitrag.TabStop = false;
            // 
            // panelBruttogehalt
            // 
            this.panelBruttogehalt.ClientArea.Controls.Add(this.naSonstigeBezuege);
            this.panelBruttogehalt.Location = new System.Drawing.Point(2, 108);
            this.panelBruttogehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelBruttogehalt.Name = "panelBruttogehalt";
            this.panelBruttogehalt.Size = new System.Drawing.Size(124, 22);
            this.panelBruttogehalt.TabIndex = 3;
            // 
            // naSonstigeBezuege
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSonstigeBezuege.Appearance = appearance5;
            this.naSonstigeBezuege.AutoSize = false;
            this.naSonstigeBezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeBezuege.Location = new System.Drawing.Point(27, 0);
            this.naSonstigeBezuege.MaskInput = "{currency:-9.2}";
            this.naSonstigeBezuege.Name = "naSonstigeBezuege";
            this.naSonstigeBezuege.PromptChar = ' ';
            this.naSonstigeBezuege.ReadOnly = true;
            this.naSonstigeBezuege.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeBezuege.TabIndex = 30;
            this.naSonstigeBezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSonstigeBezuege.TabStop = false;
            // 
            // pnlGesamtBrutto
            // 
            this.pnlGesamtBrutto.ClientArea.Controls.Add(this.naGesamtbrutto);
            this.pnlGesamtBrutto.Location = new System.Drawing.Point(2, 134);
            this.pnlGesamtBrutto.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlGesamtBrutto.Name = "pnlGesamtBrutto";
            this.pnlGesamtBrutto.Size = new System.Drawing.Size(124, 22);
            this.pnlGesamtBrutto.TabIndex = 4;
            // 
            // naGesamtbrutto
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naGesamtbrutto.Appearance = appearance6;
            this.naGesamtbrutto.AutoSize = false;
            this.naGesamtbrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbrutto.Location = new System.Drawing.Point(27, 0);
            this.naGesamtbrutto.MaskInput = "{currency:-9.2}";
            this.naGesamtbrutto.Name = "naGesamtbrutto";
            this.naGesamtbrutto.PromptChar = ' ';
            this.naGesamtbrutto.ReadOnly = true;
            this.naGesamtbrutto.Size = new System.Drawing.Size(88, 22);
            this.naGesamtbrutto.TabIndex = 34;
            this.naGesamtbrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtbrutto.TabStop = false;
            this.naGesamtbrutto.Tag = "inputfieldBoldFont";
            // 
            // panelAV
            // 
            this.panelAV.ClientArea.Controls.Add(this.naSteuerbrutto);
            this.panelAV.Location = new System.Drawing.Point(2, 160);
            this.panelAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelAV.Name = "panelAV";
            this.panelAV.Size = new System.Drawing.Size(124, 22);
            this.panelAV.TabIndex = 56;
            // 
            // naSteuerbrutto
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSteuerbrutto.Appearance = appearance7;
            this.naSteuerbrutto.AutoSize = false;
            this.naSteuerbrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuerbrutto.Location = new System.Drawing.Point(27, 0);
            this.naSteuerbrutto.MaskInput = "{currency:-9.2}";
            this.naSteuerbrutto.Name = "naSteuerbrutto";
            this.naSteuerbrutto.PromptChar = ' ';
            this.naSteuerbrutto.ReadOnly = true;
            this.naSteuerbrutto.Size = new System.Drawing.Size(88, 22);
            this.naSteuerbrutto.TabIndex = 38;
            this.naSteuerbrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerbrutto.TabStop = false;
            this.naSteuerbrutto.Tag = "inputfieldBoldFont";
            // 
            // pnlKrankversicherung
            // 
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.naSVBrutto);
            this.pnlKrankversicherung.Location = new System.Drawing.Point(2, 186);
            this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlKrankversicherung.Name = "pnlKrankversicherung";
            this.pnlKrankversicherung.Size = new System.Drawing.Size(124, 22);
            this.pnlKrankversicherung.TabIndex = 57;
            // 
            // naSVBrutto
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSVBrutto.Appearance = appearance8;
            this.naSVBrutto.AutoSize = false;
            this.naSVBrutto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSVBrutto.Location = new System.Drawing.Point(27, 0);
            this.naSVBrutto.MaskInput = "{currency:-9.2}";
            this.naSVBrutto.Name = "naSVBrutto";
            this.naSVBrutto.PromptChar = ' ';
            this.naSVBrutto.ReadOnly = true;
            this.naSVBrutto.Size = new System.Drawing.Size(88, 22);
            this.naSVBrutto.TabIndex = 43;
            this.naSVBrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSVBrutto.TabStop = false;
            this.naSVBrutto.Tag = "inputfieldBoldFont";
            // 
            // panelPflege
            // 
            this.panelPflege.ClientArea.Controls.Add(this.detailSteuer);
            this.panelPflege.ClientArea.Controls.Add(this.naSteuerAbzuege);
            this.panelPflege.Location = new System.Drawing.Point(2, 212);
            this.panelPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelPflege.Name = "panelPflege";
            this.panelPflege.Size = new System.Drawing.Size(124, 22);
            this.panelPflege.TabIndex = 70;
            // 
            // detailSteuer
            // 
            this.detailSteuer.BackColor = System.Drawing.Color.Green;
            this.detailSteuer.ForeColor = System.Drawing.Color.Green;
            this.detailSteuer.Location = new System.Drawing.Point(0, 0);
            this.detailSteuer.Name = "detailSteuer";
            this.detailSteuer.Size = new System.Drawing.Size(22, 22);
            this.detailSteuer.TabIndex = 69;
            this.detailSteuer.TabStop = false;
            this.detailSteuer.Tag = "detailButton";
            this.detailSteuer.Click += new System.EventHandler(this.detailSteuer_Click);
            // 
            // naSteuerAbzuege
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSteuerAbzuege.Appearance = appearance9;
            this.naSteuerAbzuege.AutoSize = false;
            this.naSteuerAbzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuerAbzuege.Location = new System.Drawing.Point(27, 0);
            this.naSteuerAbzuege.MaskInput = "{currency:-9.2}";
            this.naSteuerAbzuege.Name = "naSteuerAbzuege";
            this.naSteuerAbzuege.PromptChar = ' ';
            this.naSteuerAbzuege.ReadOnly = true;
            this.naSteuerAbzuege.Size = new System.Drawing.Size(88, 22);
            this.naSteuerAbzuege.TabIndex = 43;
            this.naSteuerAbzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerAbzuege.TabStop = false;
            // 
            // panelLSt
            // 
            this.panelLSt.ClientArea.Controls.Add(this.detailSVDaten);
            this.panelLSt.ClientArea.Controls.Add(this.naSVAbzuege);
            this.panelLSt.Location = new System.Drawing.Point(2, 238);
            this.panelLSt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelLSt.Name = "panelLSt";
            this.panelLSt.Size = new System.Drawing.Size(124, 22);
            this.panelLSt.TabIndex = 58;
            // 
            // detailSVDaten
            // 
            this.detailSVDaten.BackColor = System.Drawing.Color.Green;
            this.detailSVDaten.ForeColor = System.Drawing.Color.Green;
            this.detailSVDaten.Location = new System.Drawing.Point(0, 0);
            this.detailSVDaten.Name = "detailSVDaten";
            this.detailSVDaten.Size = new System.Drawing.Size(22, 22);
            this.detailSVDaten.TabIndex = 70;
            this.detailSVDaten.TabStop = false;
            this.detailSVDaten.Tag = "detailButton";
            this.detailSVDaten.Click += new System.EventHandler(this.detailSVDaten_Click);
            // 
            // naSVAbzuege
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSVAbzuege.Appearance = appearance10;
            this.naSVAbzuege.AutoSize = false;
            this.naSVAbzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSVAbzuege.Location = new System.Drawing.Point(27, 0);
            this.naSVAbzuege.MaskInput = "{currency:-9.2}";
            this.naSVAbzuege.Name = "naSVAbzuege";
            this.naSVAbzuege.PromptChar = ' ';
            this.naSVAbzuege.ReadOnly = true;
            this.naSVAbzuege.Size = new System.Drawing.Size(88, 22);
            this.naSVAbzuege.TabIndex = 46;
            this.naSVAbzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSVAbzuege.TabStop = false;
            // 
            // panelKIST
            // 
            this.panelKIST.ClientArea.Controls.Add(this.naNettoverdienst);
            this.panelKIST.Location = new System.Drawing.Point(2, 264);
            this.panelKIST.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelKIST.Name = "panelKIST";
            this.panelKIST.Size = new System.Drawing.Size(124, 22);
            this.panelKIST.TabIndex = 59;
            // 
            // naNettoverdienst
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naNettoverdienst.Appearance = appearance11;
            this.naNettoverdienst.AutoSize = false;
            this.naNettoverdienst.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoverdienst.Location = new System.Drawing.Point(27, 0);
            this.naNettoverdienst.MaskInput = "{currency:-9.2}";
            this.naNettoverdienst.Name = "naNettoverdienst";
            this.naNettoverdienst.PromptChar = ' ';
            this.naNettoverdienst.ReadOnly = true;
            this.naNettoverdienst.Size = new System.Drawing.Size(88, 22);
            this.naNettoverdienst.TabIndex = 50;
            this.naNettoverdienst.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoverdienst.TabStop = false;
            this.naNettoverdienst.Tag = "inputfieldBoldFont";
            // 
            // panelSoli
            // 
            this.panelSoli.ClientArea.Controls.Add(this.naVLGesamtbeitrag);
            this.panelSoli.Location = new System.Drawing.Point(2, 290);
            this.panelSoli.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelSoli.Name = "panelSoli";
            this.panelSoli.Size = new System.Drawing.Size(124, 22);
            this.panelSoli.TabIndex = 60;
            // 
            // naVLGesamtbeitrag
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVLGesamtbeitrag.Appearance = appearance12;
            this.naVLGesamtbeitrag.AutoSize = false;
            this.naVLGesamtbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLGesamtbeitrag.Location = new System.Drawing.Point(27, 0);
            this.naVLGesamtbeitrag.MaskInput = "{currency:-9.2}";
            this.naVLGesamtbeitrag.Name = "naVLGesamtbeitrag";
            this.naVLGesamtbeitrag.PromptChar = ' ';
            this.naVLGesamtbeitrag.ReadOnly = true;
            this.naVLGesamtbeitrag.Size = new System.Drawing.Size(88, 22);
            this.naVLGesamtbeitrag.TabIndex = 54;
            this.naVLGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLGesamtbeitrag.TabStop = false;
            // 
            // panelNettogehalt
            // 
            this.panelNettogehalt.ClientArea.Controls.Add(this.naBAVArbeitnehmerbeitrag_2);
            this.panelNettogehalt.Location = new System.Drawing.Point(2, 316);
            this.panelNettogehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelNettogehalt.Name = "panelNettogehalt";
            this.panelNettogehalt.Size = new System.Drawing.Size(124, 22);
            this.panelNettogehalt.TabIndex = 61;
            // 
            // naBAVArbeitnehmerbeitrag_2
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBAVArbeitnehmerbeitrag_2.Appearance = appearance13;
            this.naBAVArbeitnehmerbeitrag_2.AutoSize = false;
            this.naBAVArbeitnehmerbeitrag_2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVArbeitnehmerbeitrag_2.Location = new System.Drawing.Point(27, 0);
            this.naBAVArbeitnehmerbeitrag_2.MaskInput = "{currency:-9.2}";
            this.naBAVArbeitnehmerbeitrag_2.Name = "naBAVArbeitnehmerbeitrag_2";
            this.naBAVArbeitnehmerbeitrag_2.PromptChar = ' ';
            this.naBAVArbeitnehmerbeitrag_2.ReadOnly = true;
            this.naBAVArbeitnehmerbeitrag_2.Size = new System.Drawing.Size(88, 22);
            this.naBAVArbeitnehmerbeitrag_2.TabIndex = 63;
            this.naBAVArbeitnehmerbeitrag_2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVArbeitnehmerbeitrag_2.TabStop = false;
            // 
            // panelVLGesamt
            // 
            this.panelVLGesamt.ClientArea.Controls.Add(this.naSonstigeNettoabzuege);
            this.panelVLGesamt.Location = new System.Drawing.Point(2, 342);
            this.panelVLGesamt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLGesamt.Name = "panelVLGesamt";
            this.panelVLGesamt.Size = new System.Drawing.Size(124, 22);
            this.panelVLGesamt.TabIndex = 62;
            // 
            // naSonstigeNettoabzuege
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSonstigeNettoabzuege.Appearance = appearance14;
            this.naSonstigeNettoabzuege.AutoSize = false;
            this.naSonstigeNettoabzuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeNettoabzuege.Location = new System.Drawing.Point(27, 0);
            this.naSonstigeNettoabzuege.MaskInput = "{currency:-9.2}";
            this.naSonstigeNettoabzuege.Name = "naSonstigeNettoabzuege";
            this.naSonstigeNettoabzuege.PromptChar = ' ';
            this.naSonstigeNettoabzuege.ReadOnly = true;
            this.naSonstigeNettoabzuege.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeNettoabzuege.TabIndex = 61;
            this.naSonstigeNettoabzuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSonstigeNettoabzuege.TabStop = false;
            // 
            // panelNetto
            // 
            this.panelNetto.ClientArea.Controls.Add(this.naNettobezuege);
            this.panelNetto.Location = new System.Drawing.Point(2, 368);
            this.panelNetto.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelNetto.Name = "panelNetto";
            this.panelNetto.Size = new System.Drawing.Size(124, 22);
            this.panelNetto.TabIndex = 63;
            // 
            // naNettobezuege
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naNettobezuege.Appearance = appearance15;
            this.naNettobezuege.AutoSize = false;
            this.naNettobezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettobezuege.Location = new System.Drawing.Point(27, 0);
            this.naNettobezuege.MaskInput = "{currency:-9.2}";
            this.naNettobezuege.Name = "naNettobezuege";
            this.naNettobezuege.PromptChar = ' ';
            this.naNettobezuege.ReadOnly = true;
            this.naNettobezuege.Size = new System.Drawing.Size(88, 22);
            this.naNettobezuege.TabIndex = 66;
            this.naNettobezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettobezuege.TabStop = false;
            // 
            // panelVLSparleistung
            // 
            this.panelVLSparleistung.ClientArea.Controls.Add(this.naAuszahlungsbetrag);
            this.panelVLSparleistung.Location = new System.Drawing.Point(2, 394);
            this.panelVLSparleistung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panelVLSparleistung.Name = "panelVLSparleistung";
            this.panelVLSparleistung.Size = new System.Drawing.Size(124, 22);
            this.panelVLSparleistung.TabIndex = 64;
            // 
            // naAuszahlungsbetrag
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAuszahlungsbetrag.Appearance = appearance16;
            this.naAuszahlungsbetrag.AutoSize = false;
            this.naAuszahlungsbetrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAuszahlungsbetrag.Location = new System.Drawing.Point(27, 0);
            this.naAuszahlungsbetrag.MaskInput = "{currency:-9.2}";
            this.naAuszahlungsbetrag.Name = "naAuszahlungsbetrag";
            this.naAuszahlungsbetrag.PromptChar = ' ';
            this.naAuszahlungsbetrag.ReadOnly = true;
            this.naAuszahlungsbetrag.Size = new System.Drawing.Size(88, 22);
            this.naAuszahlungsbetrag.TabIndex = 67;
            this.naAuszahlungsbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAuszahlungsbetrag.TabStop = false;
            this.naAuszahlungsbetrag.Tag = "inputfieldBoldFont";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // UCVorschlag
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCVorschlag";
            this.Size = new System.Drawing.Size(127, 427);
            this.Tag = "transparent";
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panelGehalt.ClientArea.ResumeLayout(false);
            this.panelGehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).EndInit();
            this.panelVLAGZuschuss.ClientArea.ResumeLayout(false);
            this.panelVLAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).EndInit();
            this.panelBAVAGZuschuss.ClientArea.ResumeLayout(false);
            this.panelBAVAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitgeberbeitrag)).EndInit();
            this.panelBAVGesamtbeitrag.ClientArea.ResumeLayout(false);
            this.panelBAVGesamtbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).EndInit();
            this.panelBruttogehalt.ClientArea.ResumeLayout(false);
            this.panelBruttogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuege)).EndInit();
            this.pnlGesamtBrutto.ClientArea.ResumeLayout(false);
            this.pnlGesamtBrutto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbrutto)).EndInit();
            this.panelAV.ClientArea.ResumeLayout(false);
            this.panelAV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbrutto)).EndInit();
            this.pnlKrankversicherung.ClientArea.ResumeLayout(false);
            this.pnlKrankversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSVBrutto)).EndInit();
            this.panelPflege.ClientArea.ResumeLayout(false);
            this.panelPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerAbzuege)).EndInit();
            this.panelLSt.ClientArea.ResumeLayout(false);
            this.panelLSt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSVAbzuege)).EndInit();
            this.panelKIST.ClientArea.ResumeLayout(false);
            this.panelKIST.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettoverdienst)).EndInit();
            this.panelSoli.ClientArea.ResumeLayout(false);
            this.panelSoli.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtbeitrag)).EndInit();
            this.panelNettogehalt.ClientArea.ResumeLayout(false);
            this.panelNettogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag_2)).EndInit();
            this.panelVLGesamt.ClientArea.ResumeLayout(false);
            this.panelVLGesamt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeNettoabzuege)).EndInit();
            this.panelNetto.ClientArea.ResumeLayout(false);
            this.panelNetto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).EndInit();
            this.panelVLSparleistung.ClientArea.ResumeLayout(false);
            this.panelVLSparleistung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungsbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
