/*
 * A read-only panel for one situation of a person's insurance scenario: four currency fields and a
 * label, plus a detail button that opens a tax-advantage dialog. setData finds the person's data
 * in the customer's scenario, caches the situation's data and output service, then calls fillGUI.
 * fillGUI and the click handler both read those cached fields, so setData must run before the
 * panel is shown or clicked. The detail button is shown only when the situation's total premium is
 * nonzero.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Types.Enums;
using Tool_UI.KVNR.ApplicationFrames.Empfehlung;

namespace Tool_UI.KVNR.CustomControls.Empfehlung
{
    /// <summary>
    /// Read-only panel showing total premium, employer share, tax advantage and own share for one
    /// situation of a person.
    /// </summary>
    public class VorschlagKV : UIBasisControl
    {
        /// <summary>
        /// State cached by setData and read by fillGUI and detailSteuervorteil_Click; until setData
        /// runs, these fields are null and indexSituation is 0.
        /// </summary>
        private PersonenDatenKVNR personenDatenKVNR;
        private KVNRDaten kvnrDaten;
        private VIPA vipa;
        private int indexSituation;
        private IOutputKVNRService outputKvnrService;
        private IContainer components;
        private CurrencyInput naGesamtbeitrag;
        private UltraLabel lblBezeichnungVorschlag;
        private CurrencyInput naArbeitgeberanteil;
        private CurrencyInput naEigenanteil;
        private CurrencyInput naSteuervorteil;
        private DetailButton detailSteuervorteil;

        public VorschlagKV()
        {
            this.InitializeComponent();
            AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// indexSituation must be a valid index into both getKVNRDaten() and
        /// getOutputKVNRServices(); fields are set before fillGUI, which reads them.
        /// </summary>
        public void setData(VIPA vipa, int indexSituation)
        {
            this.indexSituation = indexSituation;
            // The cast throws InvalidCastException if the customer's scenario is not a
            // KVNRSzenario.
            this.personenDatenKVNR = ((KVNRSzenario)base.Kunde.getSzenario()).getPersonendatenKVNR(vipa);
            this.kvnrDaten = this.personenDatenKVNR.getKVNRDaten().get(indexSituation);
            this.outputKvnrService = this.personenDatenKVNR.getOutputKVNRServices()[indexSituation];
            this.vipa = vipa;
            // fillGUI is called last because it reads every field assigned above.
            this.fillGUI();
        }

        public override void fillGUI()
        {
            this.lblBezeichnungVorschlag.Text = this.personenDatenKVNR.GenerateLabelString(this.indexSituation, true);
            decimal gesamtbeitrag = this.personenDatenKVNR.getGesamtbeitrag(this.indexSituation);
            this.naGesamtbeitrag.Value = gesamtbeitrag;
            // A zero total premium zeroes the other three fields and hides the detail button, so
            // no tax-advantage dialog can open for an empty scenario.
            if (gesamtbeitrag == 0.0M)
            {
                this.naEigenanteil.Value = 0.0M;
                this.naSteuervorteil.Value = 0.0M;
                this.naArbeitgeberanteil.Value = 0.0M;
                this.detailSteuervorteil.Visible = false;
            }
            else
            {
                // Employer share and tax advantage come from the person data by index, while own
                // share below comes from the cached output service.
                this.naArbeitgeberanteil.Value = this.personenDatenKVNR.getArbeitgeberanteil(this.indexSituation);
                this.naSteuervorteil.Value = this.personenDatenKVNR.getSteuervorteil(this.indexSituation);
                // getEigenanteil is divided by 12 to show a monthly figure, e.g. 2400 becomes 200;
                // the other values are shown as returned.
                this.naEigenanteil.Value = this.outputKvnrService.getEigenanteil() / 12M;
                this.detailSteuervorteil.Visible = true;
            }
        }

        private void detailSteuervorteil_Click(object sender, EventArgs e)
        {
            // The marginal tax rate always comes from the first scenario's output service, so
            // every dialog uses the same rate whichever situation this panel shows.
            decimal grenzsteuersatz = this.personenDatenKVNR.getOutputKVNRServices()[0].getGrenzsteuersatz();
            // Index 0 opens a dialog chosen by insurance situation; any other situation there
            // opens nothing. Indexes 1 and 2 open the change dialog; other indexes do nothing.
            switch (this.indexSituation)
            {
                case 0:
                    switch (this.kvnrDaten.getVersicherungsSituation())
                    {
                        case VersicherungsSituation.GKV:
                            // The GKV and PKV dialogs receive this situation's output service
                            // directly.
                            new SteuervorteilKV(this.outputKvnrService, grenzsteuersatz).ShowDialog();
                            break;
                        case VersicherungsSituation.PKV:
                            new SteuervorteilPKV(this.outputKvnrService, grenzsteuersatz).ShowDialog();
                            break;
                    }
                    break;
                case 1:
                case 2:
                    // The change dialog is given vipa and the index instead of an output service.
                    new VeraenderungSteuervorteil(this.vipa, this.indexSituation, grenzsteuersatz).ShowDialog();
                    break;
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Child controls added to Controls are released by base.Dispose, not through
            // components.
            if (disposing && this.components != null)
                this.components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out four read-only currency inputs sharing the mask "{currency:-9.2}", stacked at y
        /// 38 (total), 64 (employer), 90 (tax advantage) and 116 (own share), with the detail
        /// button at x 0 beside the tax-advantage field. TabStop is false on each input and on the
        /// button, so none of them take a Tab stop.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.naGesamtbeitrag = new CurrencyInput();
            this.lblBezeichnungVorschlag = new UltraLabel();
            this.naArbeitgeberanteil = new CurrencyInput();
            this.naEigenanteil = new CurrencyInput();
            this.naSteuervorteil = new CurrencyInput();
            this.detailSteuervorteil = new DetailButton();
            this.naGesamtbeitrag.BeginInit();
            this.naArbeitgeberanteil.BeginInit();
            this.naEigenanteil.BeginInit();
            this.naSteuervorteil.BeginInit();
            this.SuspendLayout();
            appearance.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitrag.Appearance = appearance;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naGesamtbeitrag.Location = new System.Drawing.Point(26, 38);
            this.naGesamtbeitrag.MaskInput = "{currency:-9.2}";
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(92, 22);
            this.naGesamtbeitrag.TabIndex = 1;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naGesamtbeitrag.TabStop = false;
            this.lblBezeichnungVorschlag.Location = new System.Drawing.Point(23, 2);
            this.lblBezeichnungVorschlag.Name = "lblBezeichnungVorschlag";
            this.lblBezeichnungVorschlag.Size = new System.Drawing.Size(95, 33);
            this.lblBezeichnungVorschlag.TabIndex = 300;
            this.lblBezeichnungVorschlag.Text = "Text";
            appearance1.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naArbeitgeberanteil.Appearance = appearance1;
            this.naArbeitgeberanteil.AutoSize = false;
            this.naArbeitgeberanteil.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naArbeitgeberanteil.Location = new System.Drawing.Point(26, 64);
            this.naArbeitgeberanteil.MaskInput = "{currency:-9.2}";
            this.naArbeitgeberanteil.Name = "naArbeitgeberanteil";
            this.naArbeitgeberanteil.PromptChar = ' ';
            this.naArbeitgeberanteil.ReadOnly = true;
            this.naArbeitgeberanteil.Size = new System.Drawing.Size(92, 22);
            this.naArbeitgeberanteil.TabIndex = 305;
            this.naArbeitgeberanteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naArbeitgeberanteil.TabStop = false;
            appearance2.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naEigenanteil.Appearance = appearance2;
            this.naEigenanteil.AutoSize = false;
            this.naEigenanteil.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naEigenanteil.Location = new System.Drawing.Point(26, 116);
            this.naEigenanteil.MaskInput = "{currency:-9.2}";
            this.naEigenanteil.Name = "naEigenanteil";
            this.naEigenanteil.PromptChar = ' ';
            this.naEigenanteil.ReadOnly = true;
            this.naEigenanteil.Size = new System.Drawing.Size(92, 22);
            this.naEigenanteil.TabIndex = 302;
            this.naEigenanteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naEigenanteil.TabStop = false;
            appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuervorteil.Appearance = appearance3;
            this.naSteuervorteil.AutoSize = false;
            this.naSteuervorteil.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naSteuervorteil.Location = new System.Drawing.Point(26, 90);
            this.naSteuervorteil.MaskInput = "{currency:-9.2}";
            this.naSteuervorteil.Name = "naSteuervorteil";
            this.naSteuervorteil.PromptChar = ' ';
            this.naSteuervorteil.ReadOnly = true;
            this.naSteuervorteil.Size = new System.Drawing.Size(92, 22);
            this.naSteuervorteil.TabIndex = 301;
            this.naSteuervorteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naSteuervorteil.TabStop = false;
            this.detailSteuervorteil.BackColor = System.Drawing.Color.Green;
            this.detailSteuervorteil.ForeColor = System.Drawing.Color.Green;
            this.detailSteuervorteil.Location = new System.Drawing.Point(0, 90);
            this.detailSteuervorteil.Name = "detailSteuervorteil";
            this.detailSteuervorteil.Size = new System.Drawing.Size(22, 22);
            this.detailSteuervorteil.TabIndex = 304;
            this.detailSteuervorteil.TabStop = false;
            this.detailSteuervorteil.Tag = "detailButton";
            this.detailSteuervorteil.Click += new EventHandler(this.detailSteuervorteil_Click);
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.naEigenanteil);
            this.Controls.Add(this.detailSteuervorteil);
            this.Controls.Add(this.naArbeitgeberanteil);
            this.Controls.Add(this.naSteuervorteil);
            this.Controls.Add(this.lblBezeichnungVorschlag);
            this.Controls.Add(this.naGesamtbeitrag);
            this.Name = nameof(VorschlagKV);
            this.Size = new System.Drawing.Size(121, 140);
            this.naGesamtbeitrag.EndInit();
            this.naArbeitgeberanteil.EndInit();
            this.naEigenanteil.EndInit();
            this.naSteuervorteil.EndInit();
            this.ResumeLayout(false);
        }
    }
}
