/*
 * Shows a read-only list of yearly tax figures from the given service's output. The values are
 * read once, while the form is being initialized, so later changes to that output do not appear in
 * the dialog.
 */
using System;
using Infragistics.Win.Misc;
using Common_Core.Model.Adapter.Steuer;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// How the yearly taxes on the income come about, from the tax service the income screen
    /// computed with: income, deductions, taxable income, income tax, solidarity surcharge,
    /// church tax and the rates.
    /// </summary>
    public class InfoEinkommensSteuer : UIDetailmasken
    {
        private readonly SteuerService service;
        private UltraGroupBox grpSteuer;

        public InfoEinkommensSteuer(SteuerService service1)
        {
            // This must come before InitializeComponent, because every row there reads
            // service.getOutput().
            service = service1;
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        private void InitializeComponent()
        {
            grpSteuer = new UltraGroupBox();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            lblTitel.Text = "Einkommensteuer";
            grpSteuer.Text = "Steuern pro Jahr";
            grpSteuer.Location = new System.Drawing.Point(8, 40);
            grpSteuer.Size = new System.Drawing.Size(424, 290);

            int y = 22;
            addZeile("Summe der Einkünfte Kunde", service.getOutput().getSummeEinkuenfteVI(), false, ref y);
            addZeile("Summe der Einkünfte Partner", service.getOutput().getSummeEinkuenftePA(), false, ref y);
            addZeile("Sonderausgaben", service.getOutput().getSonderausgaben(), false, ref y);
            addZeile("Altersentlastungsbetrag", service.getOutput().getAltersentlastung(), false, ref y);
            addZeile("zu versteuerndes Einkommen", service.getOutput().getZVEinkommen(), false, ref y);
            addZeile("Einkommensteuer", service.getOutput().getJahressteuer(), false, ref y);
            addZeile("Solidaritätszuschlag", service.getOutput().getSolidaritaetszuschlag(), false, ref y);
            addZeile("Kirchensteuer", service.getOutput().getKirchensteuer(), false, ref y);
            addZeile("Steuern gesamt", service.getOutput().getSteuerngesamt(), false, ref y);
            addZeile("Durchschnittssteuersatz", service.getOutput().getDurschschnittSteuersatz(), true, ref y);
            addZeile("Grenzsteuersatz", service.getOutput().getGrenzsteuersatz(), true, ref y);

            btnOk.Location = new System.Drawing.Point(171, 340);
            btnOk.Text = "Schließen";
            btnOk.Click += (sender, e) => Close();
            btnAbbrechen.Visible = false;
            CancelButton = btnOk;
            ClientSize = new System.Drawing.Size(440, 372);
            Controls.Add(grpSteuer);
            Name = "InfoEinkommensSteuer";
            Text = "Einkommensteuer";
            pnlHeader.ResumeLayout(false);
            ResumeLayout(false);
        }

        /// <summary>
        /// Amounts show as currency; rates are fractions (0.42 = 42 %) and show as percent.
        /// </summary>
        private void addZeile(string text, decimal wert, bool satz, ref int y)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new System.Drawing.Point(10, y + 3);
            label.Size = new System.Drawing.Size(250, 18);
            UltraLabel betrag = new UltraLabel();
            // P2 multiplies by 100, so a rate of 0.42 shows as 42 % with two decimals. Both
            // formats follow the current culture.
            betrag.Text = satz ? string.Format("{0:P2}", wert) : string.Format("{0:C2}", wert);
            betrag.Location = new System.Drawing.Point(270, y + 3);
            betrag.Size = new System.Drawing.Size(140, 18);
            betrag.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            grpSteuer.Controls.Add(label);
            grpSteuer.Controls.Add(betrag);
            // Each row takes 24 pixels. Eleven rows starting at 22 leave y at 286, just inside the
            // 290-pixel group box.
            y += 24;
        }
    }
}
