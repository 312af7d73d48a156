/*
 * Fills a panel with one current payslip column and up to three proposal columns, each filled from
 * a BAV calculation for one person. setData stores the person and customer and then calls fillGUI,
 * which reads the scenario from that customer and runs the calculation for each visible column.
 * The scenario's variant sets the column labels and whether the explanation row shows, and its
 * proposal count sets how many proposal columns show. The second proposal needs the first
 * proposal's result, so the calculation order matters.
 */
using Common_Base.Config.Entities.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win.Misc;
using System;
using System.Drawing;
using System.Windows.Forms;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace Tool_UI.BAVGR2.CustomControls
{
    /// <summary>
    /// Shows the current payslip beside up to three proposed payslips. The labels, the number of
    /// proposals and the info button depend on the person's BAVGR2 variant.
    /// </summary>
    public class UCGehaltsabrechnung : UIBasisControl
    {
        private bool updating = false;

        /// <summary>
        /// Person key passed to every scenario call. It stays 0 until setData runs.
        /// </summary>
        private VIPA vipa = 0;

        /// <summary>
        /// Read again from the customer on every fillGUI, so the latest scenario is always used.
        /// </summary>
        private BAVGRSzenario2 szenario;

        /// <summary>
        /// fillGUI reads the scenario through this field, so setData must run before fillGUI is
        /// first called.
        /// </summary>
        private Kunde kundeControl;

        private UCAktuell ucAktuell1;
        private UltraLabel label1;
        private UltraLabel lblVorschlag1;
        private UltraLabel lblVorschlag2;
        private UltraLabel lblVorschlag3;
        private UCVorschlag ucVorschlag1;
        private UCVorschlag ucVorschlag2;
        private UCVorschlag ucVorschlag3;
        private InfoButton infoButton1;
        private UltraLabel lblErlaeuterung;
        public UCGehaltsabrechnung()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Stores the person and customer, then refills the whole panel at once.
        /// </summary>
        public void setData(VIPA vipa1, Kunde kunde1 = null)
        {
            vipa = vipa1;
            // Without a customer argument, the panel falls back to the base control's customer.
            if (kunde1 != null)
            {
                kundeControl = kunde1;
            }
            else
            {
                kundeControl = base.Kunde;
            }
            this.fillGUI();
        }
        public override void fillGUI()
        {

            // Guards against re-entry while the panel is being filled. If anything throws before
            // the flag is cleared at the end, it stays set and later calls return without doing
            // anything.
            if (updating)
            {
                return;
            }
            updating = true;
            // The cast throws InvalidCastException if the customer's scenario is not a
            // BAVGRSzenario2.
            szenario = (BAVGRSzenario2)(kundeControl.getSzenario());
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.BAV1_N1)
            {
                lblVorschlag1.Text = "bAV-Weg 1";
                lblVorschlag2.Text = "bAV-Weg 1 + 2";
                infoButton1.Visible = true;
                lblErlaeuterung.Visible = true;
            }
            else
            {
                infoButton1.Visible = false;
                lblErlaeuterung.Visible = false;
            }

            // This runs after the BAV1_N1 block and overrides the first proposal's label for ZBS.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZBS)
            {
                lblVorschlag1.Text = "bAV";
            }
            // Calculation index 0 feeds the current payslip column, and indexes 1 to 3 feed the
            // proposal columns.
            ucAktuell1.setData(vipa, kundeControl, szenario.berechneBAV(kundeControl, vipa, 0, null, false));
            IOutputBAV outputBAV = szenario.berechneBAV(kundeControl, vipa, 1, null, false);
            ucVorschlag1.setData(vipa, kundeControl, outputBAV);
            // Example: with a proposal count of 1, only indexes 0 and 1 are calculated, and
            // columns 2 and 3 stay hidden. With a count of 3 and variant BAV1_N1, indexes 0 to 2
            // are calculated and column 3 is hidden.
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
            {
                // Proposal 2 is calculated from proposal 1's result, so outputBAV must be computed
                // first. Proposals 1 and 3 get null instead.
                IOutputBAV outputBAV2 = szenario.berechneBAV(kundeControl, vipa, 2, outputBAV, false);
                lblVorschlag2.Visible = true;
                ucVorschlag2.Visible = true;
                ucVorschlag2.setData(vipa, kundeControl, outputBAV2);
            }
            else
            {
                lblVorschlag2.Visible = false;
                ucVorschlag2.Visible = false;
            }

            // For BAV1_N1, a third proposal is never shown, even when more than two proposals are
            // configured.
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.BAV1_N1)
            {
                ucVorschlag3.Visible = true;
                lblVorschlag3.Visible = true;
                IOutputBAV outputBAV3 = szenario.berechneBAV(kundeControl, vipa, 3, null, false);
                ucVorschlag3.setData(vipa, kundeControl, outputBAV3);
            }
            else
            {
                lblVorschlag3.Visible = false;
                ucVorschlag3.Visible = false;
            }
            // Cleared only after every column is filled, so a call made while filling was under
            // way does not refill the panel.
            updating = false;
        }
        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The first argument is the key the info box is opened with. The other two are the
            // texts passed with it.
            openInfoBox("InfoBAVGR2BAVWegeGehaltsabrechnungErlauterung", "Erläuterung", "Erläuterung");
        }
        /// <summary>
        /// Layout uses fixed pixel positions, and AutoScaleMode.None keeps them unscaled. The
        /// current column spans x 0 to 322, and the proposal columns start at 331, 467 and 603,
        /// each 127 wide and 136 apart. Column labels sit above them at y 0, and the explanation
        /// row sits at y 468.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorschlag1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorschlag2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorschlag3 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.lblErlaeuterung = new Infragistics.Win.Misc.UltraLabel();
            this.ucVorschlag3 = new Tool_UI.BAVGR2.CustomControls.UCVorschlag();
            this.ucVorschlag2 = new Tool_UI.BAVGR2.CustomControls.UCVorschlag();
            this.ucVorschlag1 = new Tool_UI.BAVGR2.CustomControls.UCVorschlag();
            this.ucAktuell1 = new Tool_UI.BAVGR2.CustomControls.UCAktuell();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.BackColorInternal = System.Drawing.Color.Transparent;
            this.label1.Location = new System.Drawing.Point(223, 0);
            this.label1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(88, 22);
            this.label1.TabIndex = 36;
            this.label1.Tag = "labelMiddle";
            this.label1.Text = "aktuell";
            // 
            // lblVorschlag1
            // 
            this.lblVorschlag1.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag1.Location = new System.Drawing.Point(358, 0);
            this.lblVorschlag1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.lblVorschlag1.Name = "lblVorschlag1";
            this.lblVorschlag1.Size = new System.Drawing.Size(88, 22);
            this.lblVorschlag1.TabIndex = 37;
            this.lblVorschlag1.Tag = "labelMiddle";
            this.lblVorschlag1.Text = "Vorschlag 1";
            // 
            // lblVorschlag2
            // 
            this.lblVorschlag2.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag2.Location = new System.Drawing.Point(494, 0);
            this.lblVorschlag2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.lblVorschlag2.Name = "lblVorschlag2";
            this.lblVorschlag2.Size = new System.Drawing.Size(88, 22);
            this.lblVorschlag2.TabIndex = 38;
            this.lblVorschlag2.Tag = "labelMiddle";
            this.lblVorschlag2.Text = "Vorschlag 2";
            // 
            // lblVorschlag3
            // 
            this.lblVorschlag3.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag3.Location = new System.Drawing.Point(630, 0);
            this.lblVorschlag3.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.lblVorschlag3.Name = "lblVorschlag3";
            this.lblVorschlag3.Size = new System.Drawing.Size(88, 22);
            this.lblVorschlag3.TabIndex = 39;
            this.lblVorschlag3.Tag = "labelMiddle";
            this.lblVorschlag3.Text = "Vorschlag 3";
            // 
            // infoButton1
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(358, 468);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(106, 25);
            this.infoButton1.TabIndex = 43;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButtonBig";
            this.infoButton1.Text = "Erläuterung";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // lblErlaeuterung
            // 
            this.lblErlaeuterung.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblErlaeuterung.Location = new System.Drawing.Point(0, 468);
            this.lblErlaeuterung.Name = "lblErlaeuterung";
            this.lblErlaeuterung.Size = new System.Drawing.Size(354, 25);
            this.lblErlaeuterung.TabIndex = 44;
            this.lblErlaeuterung.Text = "Erläuterung zu den aufgezeigten Gehaltsabrechnungen";
            // 
            // ucVorschlag3
            // 
            this.ucVorschlag3.Location = new System.Drawing.Point(603, 26);
            this.ucVorschlag3.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag3.Name = "ucVorschlag3";
            this.ucVorschlag3.Size = new System.Drawing.Size(127, 421);
            this.ucVorschlag3.Style = null;
            this.ucVorschlag3.TabIndex = 42;
            this.ucVorschlag3.Tag = "transparent";
            // 
            // ucVorschlag2
            // 
            this.ucVorschlag2.Location = new System.Drawing.Point(467, 26);
            this.ucVorschlag2.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag2.Name = "ucVorschlag2";
            this.ucVorschlag2.Size = new System.Drawing.Size(127, 421);
            this.ucVorschlag2.Style = null;
            this.ucVorschlag2.TabIndex = 41;
            this.ucVorschlag2.Tag = "transparent";
            // 
            // ucVorschlag1
            // 
            this.ucVorschlag1.Location = new System.Drawing.Point(331, 26);
            this.ucVorschlag1.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag1.Name = "ucVorschlag1";
            this.ucVorschlag1.Size = new System.Drawing.Size(127, 421);
            this.ucVorschlag1.Style = null;
            this.ucVorschlag1.TabIndex = 40;
            this.ucVorschlag1.Tag = "transparent";
            // 
            // ucAktuell1
            // 
            this.ucAktuell1.Location = new System.Drawing.Point(0, 30);
            this.ucAktuell1.Margin = new System.Windows.Forms.Padding(0);
            this.ucAktuell1.Name = "ucAktuell1";
            this.ucAktuell1.Size = new System.Drawing.Size(322, 415);
            this.ucAktuell1.Style = null;
            this.ucAktuell1.TabIndex = 0;
            this.ucAktuell1.Tag = "transparent";
            // 
            // UCGehaltsabrechnung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblErlaeuterung);
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.ucVorschlag3);
            this.Controls.Add(this.ucVorschlag2);
            this.Controls.Add(this.ucVorschlag1);
            this.Controls.Add(this.lblVorschlag3);
            this.Controls.Add(this.lblVorschlag2);
            this.Controls.Add(this.lblVorschlag1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.ucAktuell1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCGehaltsabrechnung";
            this.Size = new System.Drawing.Size(787, 539);
            this.Tag = "transparent";
            this.ResumeLayout(false);
        }
    }
}
