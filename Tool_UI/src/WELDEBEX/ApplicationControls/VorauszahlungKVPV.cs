/*
 * Shows and edits a prepayment of health and long-term care contributions for the prospect and,
 * where it applies, the partner. DataUpdated, the four checkbox handlers and the details button
 * all end in FillUI. FillUI reads the scenario from Kunde and writes the years, monthly
 * contributions, one-off payments, discount, tax saving, total advantage and yields into the
 * labels. The checkbox handlers first write the chosen payment years back into the scenario. Three
 * flags guard against re-entry: updating for DataUpdated, isFillGUI for FillUI itself, and
 * suspendUpdateGUI while the details dialog is open.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Tool_UI.WELDEBEX.ApplicationFrames;
using System.Data.OleDb;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;




namespace Tool_UI.WELDEBEX.ApplicationControls
{
    public partial class VorauszahlungKVPV : UIBasis
    {
        /// <summary>
        /// Set only while DataUpdated runs, so a nested DataUpdated returns at once and skips both
        /// the fill and checkValidation.
        /// </summary>
        bool updating = false;
        bool suspendUpdateGUI = false;
        /// <summary>
        /// True while FillUI writes to the controls; setting Checked raises CheckedChanged, whose
        /// handler calls FillUI again, and this flag turns that inner call into a no-op.
        /// </summary>
        bool isFillGUI = false;

        public VorauszahlungKVPV()
        {
            InitializeComponent();

            // Without an application context, as in the Designer, construction stops after
            // InitializeComponent and skips key handling, styling and custom init.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return; // Disable for Designer
            }
            registerKeyEventHandler(this);

            // Visual Style
            this.setVisualStyle();
            // Custom Init(s)
            customInitialization();
        }

        #region customInitialization
        private void customInitialization()
        {


        }
        #endregion


        public override void DataUpdated()
        {
            if (updating == true)
            { return; }
            updating = true;
            this.FillUI();
            updating = false;
            checkValidation();
        }

        private void FillUI()
        {
            if (suspendUpdateGUI == false && isFillGUI == false)
            {
                isFillGUI = true;
                // Replaces the Designer's fixed years with the next two calendar years; for
                // example, a current year of 2024 gives 2025 and 2026.
                lbJahr1.Text = (DateTime.Today.Year + 1).ToString();
                lblJahr2.Text = (DateTime.Today.Year + 2).ToString();

                WELDEBEXSzenario s = (WELDEBEXSzenario)Kunde.getSzenario();

                chkJ1_VI.Checked = s.getPersonendatenWELDEBEX(VIPA.INTERESSENT).isZahlungJahr1();
                chkJ2_VI.Checked = s.getPersonendatenWELDEBEX(VIPA.INTERESSENT).isZahlungJahr2();

                decimal beitragVI = s.getPersonendatenKVNR(VIPA.INTERESSENT).getGesamtbeitrag(0);// alle 3 Jahre gleich
                lblBeitragVI.Text = beitragVI.ToString("C2");


                decimal rabattGesamt = s.GetRabattGesamt();
                decimal steuerersparnis = s.getSteuerersparnis();

                lblVorauszahlungVI.Text = s.getEinmalzahlung(VIPA.INTERESSENT).ToString("C2");
                lblSteuerersparnis.Text = steuerersparnis.ToString("C2");
                lblGesamtvorteil.Text = (rabattGesamt + steuerersparnis).ToString("C2");

                panelPA.Visible = false;
                // The null check short-circuits before get(0); when any condition fails, the panel
                // stays hidden and the partner controls keep their previous values.
                if (s.getPersonendatenKVNR(VIPA.PARTNER) != null && s.getPersonendatenKVNR(VIPA.PARTNER).getKVNRDaten().get(0).VersicherungsSituation == Tool_Core.KVNR.Types.Enums.VersicherungsSituation.PFLICHTVERSICHERT && Kunde.Verheiratet)
                {
                    {
                        panelPA.Visible = true;
                        chkJ1_PA.Checked = s.getPersonendatenWELDEBEX(VIPA.PARTNER).isZahlungJahr1();
                        chkJ2_PA.Checked = s.getPersonendatenWELDEBEX(VIPA.PARTNER).isZahlungJahr2();
                        lblVorauszahlungPA.Text = s.getEinmalzahlung(VIPA.PARTNER).ToString("C2");

                        decimal beitragPA = s.getPersonendatenKVNR(VIPA.PARTNER).getGesamtbeitrag(0);// alle 3 Jahre gleich
                        lblBeitragPA.Text = beitragPA.ToString("C2");
                    }

                }
                // rabattGesamt is inserted with its default formatting, not C2, so 360 appears as
                // "360" while lblRabattGesamt shows the currency form.
                lblVorauszahlungRabatt.Text = String.Format("Höhe der Vorauszahlung in € (abzgl. {0} Rabatt)", rabattGesamt);
                lblRabattGesamt.Text = rabattGesamt.ToString("C2");

                // P2 scales by 100, so a value of 0.035 is shown as 3.50 %.
                lblRendite.Text = s.getRenditeDurchVorauszahlung().ToString("P2");
                lblRenditeFestgeld.Text = s.getRenditeFestgeld().ToString("P2");

                isFillGUI = false;
            }
        }

        /// <summary>
        /// Stores the new choice in the scenario, then refills so the amounts that depend on it are
        /// recomputed; when FillUI itself raised this event, the inner refill is skipped.
        /// </summary>
        private void chkJ1_VI_CheckedChanged(object sender, EventArgs e)
        {
            ((WELDEBEXSzenario)Kunde.getSzenario()).getPersonendatenWELDEBEX(VIPA.INTERESSENT).SetZahlungJahr1(chkJ1_VI.Checked);
            this.FillUI();
        }

        private void chkJ2_VI_CheckedChanged(object sender, EventArgs e)
        {
            ((WELDEBEXSzenario)Kunde.getSzenario()).getPersonendatenWELDEBEX(VIPA.INTERESSENT).SetZahlungJahr2(chkJ2_VI.Checked);
            this.FillUI();
        }

        private void chkJ1_PA_CheckedChanged(object sender, EventArgs e)
        {
            ((WELDEBEXSzenario)Kunde.getSzenario()).getPersonendatenWELDEBEX(VIPA.PARTNER).SetZahlungJahr1(chkJ1_PA.Checked);
            this.FillUI();
        }

        private void chkJ2_PA_CheckedChanged(object sender, EventArgs e)
        {
            ((WELDEBEXSzenario)Kunde.getSzenario()).getPersonendatenWELDEBEX(VIPA.PARTNER).SetZahlungJahr2(chkJ2_PA.Checked);
            this.FillUI();
        }

        private void cmdDetails_Click(object sender, EventArgs e)
        {
            WELDEBEXSzenario s = (WELDEBEXSzenario)Kunde.getSzenario();
            decimal grenzSteuersatz = s.getPersonendatenKVNR(VIPA.INTERESSENT).getOutputKVNRServices()[0].getGrenzsteuersatz();

            // Holds off every FillUI while the modal dialog runs; the FillUI after the flag is
            // reset shows whatever state the dialog left behind.
            this.suspendUpdateGUI=true;
            DetailsKrankenPflegeversicherungForm f = new DetailsKrankenPflegeversicherungForm();
            f.ShowDialog();
            this.suspendUpdateGUI=false;
            this.FillUI();
        }
    }
}
