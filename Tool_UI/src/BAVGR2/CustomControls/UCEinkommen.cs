/*
 * Shows one person's monthly work income, lets the adviser edit it, and gives access to the
 * wage-tax and further payslip dialogs, with the social insurance details embedded below. The
 * controls are built and placed in the constructor at fixed pixel positions. setData stores the
 * person and fills the screen. After each edit or dialog, the change is written to the model and
 * fillGUI re-reads everything, so the screen always shows stored values.
 */
using System;
using System.Drawing;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Common_UI.DetailmaskeSozialversicherung;
using Infragistics.Win.Misc;
using Tool_UI.BAVGR2.ApplicationFrames;

namespace Tool_UI.BAVGR2.CustomControls
{
    /// <summary>
    /// The income of one person on the income page of the salary-conversion calculator: the
    /// monthly work income, the wage-tax data, the further pay items of the payslip
    /// (ErfassungLohndaten) and the social insurance.
    /// </summary>
    public class UCEinkommen : UIBasisControl
    {
        private readonly UltraLabel lblArbeitseinkommen = new UltraLabel();
        private readonly CurrencyInput neArbeitseinkommen = new CurrencyInput();
        private readonly UltraLabel lblLohnsteuerdaten = new UltraLabel();
        private readonly CalcButton btnLohnsteuerdaten = new CalcButton();
        private readonly UltraLabel lblLohndaten = new UltraLabel();
        private readonly CalcButton btnLohndaten = new CalcButton();
        private readonly UltraGroupBox grpSozialversicherung = new UltraGroupBox();
        private readonly DetailmaskeSozialversicherung detailmaskeSozialversicherung = new DetailmaskeSozialversicherung();

        /// <summary>
        /// Set only by setData; fillGUI and every handler use it to find the person, so setData
        /// must run first.
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// True while fillGUI runs; a nested call in that time returns at once without refreshing.
        /// </summary>
        private bool updating;

        public UCEinkommen()
        {
            lblArbeitseinkommen.Location = new Point(10, 10);
            lblArbeitseinkommen.Size = new Size(260, 22);
            neArbeitseinkommen.Location = new Point(280, 10);
            neArbeitseinkommen.Size = new Size(100, 22);
            // Infragistics currency mask allowing a sign, up to nine integer digits and two
            // decimals.
            neArbeitseinkommen.MaskInput = "{currency:-9.2}";
            neArbeitseinkommen.Validated += new EventHandler(neArbeitseinkommen_Validated);
            lblLohnsteuerdaten.Location = new Point(10, 40);
            lblLohnsteuerdaten.Size = new Size(260, 22);
            lblLohnsteuerdaten.Text = "Lohnsteuerdaten";
            btnLohnsteuerdaten.Location = new Point(280, 40);
            btnLohnsteuerdaten.Click += new EventHandler(btnLohnsteuerdaten_Click);
            lblLohndaten.Location = new Point(10, 70);
            lblLohndaten.Size = new Size(260, 22);
            lblLohndaten.Text = "Sonstige Bezüge, bestehende bAV, Be- und Abzüge";
            btnLohndaten.Location = new Point(280, 70);
            btnLohndaten.Click += new EventHandler(btnLohndaten_Click);
            // The group starts below the three rows at y = 10, 40 and 70.
            grpSozialversicherung.Location = new Point(10, 105);
            grpSozialversicherung.Size = new Size(420, 200);
            grpSozialversicherung.Text = "Sozialversicherung";
            // The inner mask fits inside the group: 4 + 410 = 414 ≤ 420 wide and 19 + 175 = 194 ≤
            // 200 high, leaving room for the group caption.
            detailmaskeSozialversicherung.Location = new Point(4, 19);
            detailmaskeSozialversicherung.Size = new Size(410, 175);
            // The mask lives in the group, so only the group is added to this control below.
            grpSozialversicherung.Controls.Add(detailmaskeSozialversicherung);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                lblArbeitseinkommen, neArbeitseinkommen, lblLohnsteuerdaten, btnLohnsteuerdaten,
                lblLohndaten, btnLohndaten, grpSozialversicherung });
            this.Size = new Size(795, 541);
        }

        /// <summary>
        /// Binds the control to the person and fills it.
        /// </summary>
        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            fillGUI();
        }

        public override void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            // The caption is rebuilt on every fill, so a change of occupational group made in a
            // dialog updates it, e.g. "<group text> pro Monat".
            lblArbeitseinkommen.Text = string.Format("{0} pro Monat", ModulEinkommen.getTextArbeitseinkommen(Kunde.getPerson(vipa).getBerufsgruppe()));
            neArbeitseinkommen.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, vipa, true);
            // The embedded social-insurance mask is refreshed for the same person on each fill.
            detailmaskeSozialversicherung.setData(vipa);
            updating = false;
        }

        private void neArbeitseinkommen_Validated(object sender, EventArgs e)
        {
            // Writes the typed amount to the person. The following fillGUI then shows the amount
            // as the model holds it.
            ModulEinkommen.setEinkommen(Kunde.getPerson(vipa), neArbeitseinkommen.Value, true);
            fillGUI();
        }

        private void btnLohnsteuerdaten_Click(object sender, EventArgs e)
        {
            // ShowDialog is modal, so fillGUI runs only after the dialog closes and picks up its
            // changes.
            new ErfassungLohnsteuerdaten(vipa).ShowDialog();
            fillGUI();
        }

        private void btnLohndaten_Click(object sender, EventArgs e)
        {
            // This dialog also gets the customer, unlike the wage-tax dialog.
            new ErfassungLohndaten(Kunde, vipa).ShowDialog();
            fillGUI();
        }
    }
}
