/*
 * A user control where the user picks a retirement-start age, one of three tariffs and either
 * self-chosen funds or automatic portfolio management. setData stores the investment data and
 * insurance start date, fills the age combo and then calls fillGUI. fillGUI copies the stored age
 * and selections into the controls, then computes the whole years of the saving phase and shows
 * the hint or warning label that fits the checked tariff. The event handlers write each change
 * back to investmentData or the customer's base data, and the combo and tariff handlers re-run
 * fillGUI. setData must run before fillGUI or any handler, because they dereference
 * investmentData.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;
using EvnoTo.INVEST.Model.Types.Enums;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;

namespace DrateMex.CustomControls.INVEST
{
    public partial class ctrlStartStandalone : UIBasisControl
    {
        /// <summary>
        /// Holds the tariff and investment choices; set by setData, read by fillGUI and written by
        /// the radio handlers.
        /// </summary>
        InvestmentData investmentData;
        /// <summary>
        /// True while fillGUI writes to the controls, so rdbEFAAPM_CheckedChanged ignores the
        /// events those writes raise.
        /// </summary>
        bool updating;
        /// <summary>
        /// Insurance start date, used for the customer's exact age and as the start of the saving
        /// phase.
        /// </summary>
        DateTimeJN versicherungsbeginn;

        public ctrlStartStandalone()
        {
            InitializeComponent();

            // Without an application context the picture stays empty; the controls from
            // InitializeComponent still exist.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            pictureBox1.Image = ResourceHelper.getResourceImage("Einzelgrafik_Getty-Bild_780x290.png");
        }

        public void setData(InvestmentData investmentData, DateTimeJN versicherungsbeginn)
        {
            this.investmentData = investmentData;
            this.versicherungsbeginn = versicherungsbeginn;

            // The lower bound is the larger of the program minimum and the customer's age at
            // insurance start. For example, a minimum of 62 and an age of 65 give items 65 up to
            // the maximum; if the maximum is lower, the list stays empty.
            int minAnzeigeAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), Kunde.getInteressent().getAlterExakt(versicherungsbeginn));
            int maxAnzeigeAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
            
            // Cleared first so a repeated setData call does not append duplicate ages.
            cbRentenbeginn.Items.Clear();
            
            for (int i = minAnzeigeAlter; i <= maxAnzeigeAlter; i++)
            {
                cbRentenbeginn.Items.Add(i);
            }

            fillGUI();
        }

        public override void fillGUI()
        {
            updating = true;
            // This assignment raises ValueChanged, so cbRentenbeginn_SelectedIndexChanged runs
            // before the rest of this method.
            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.ERSTE);

            // With no stored age, the program's maximum is stored as the default and read back.
            if (cbRentenbeginn.Value == null)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.ERSTE);
            }

            // An enum value not listed here leaves both radio buttons as they were.
            switch (investmentData.getInvestmentwahl())
            {
                case Investmentwahl.NICHTGEWAEHLT :
                    rdbAPM.Checked = false;
                    rdbEFA.Checked = false;
                    break;
                case Investmentwahl.APM :
                    rdbAPM.Checked = true;
                    rdbEFA.Checked = false;
                    break;
                case Investmentwahl.EFA :
                    rdbAPM.Checked = false;
                    rdbEFA.Checked = true;
                    break;
            }

            // Produktauswahl.GNP is shown through rdbXRP.
            switch (investmentData.getProduktauswahl())
            {
                case Produktauswahl.NICHTGEWAEHLT :
                    rdbGNR.Checked = false;
                    rdbXRP.Checked = false;
                    rdbFKP.Checked = false;
                    break;
                case Produktauswahl.GNR :
                    rdbGNR.Checked = true;
                    rdbXRP.Checked = false;
                    rdbFKP.Checked = false;
                    break;
                case Produktauswahl.GNP:
                    rdbGNR.Checked = false;
                    rdbXRP.Checked = true;
                    rdbFKP.Checked = false;
                    break;
                case Produktauswahl.FKP :
                    rdbGNR.Checked = false;
                    rdbXRP.Checked = false;
                    rdbFKP.Checked = true;
                    break;
            }

            // The saving phase runs from insurance start to the first person's retirement date,
            // with the configured saving-years setting and yearly payment; only its whole years
            // are used below.
            IInputZeitdaten zeitdatenInput = new InputZeitdaten(versicherungsbeginn, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.ERSTE), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            ZeitdatenService zeitdatenOutput = new ZeitdatenService(zeitdatenInput);
            int laufzeit = zeitdatenOutput.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

            // Every label is hidden first, so only the branch for the checked tariff can show one.
            lblLaufzeitFKPWarning.Visible = false;
            lblLaufzeitGNRWarning.Visible = false;
            lblLaufzeitXRPWarning.Visible = false;
            
            lblLaufzeitGNR.Visible = false;
            lblLaufzeitXRP.Visible = false;

            // Age at insurance start, not at today's date.
            int alter = Kunde.getInteressent().getAlterExakt(versicherungsbeginn);
            if (rdbFKP.Checked)
            {
                if (laufzeit < 5)
                    lblLaufzeitFKPWarning.Visible = true;
            }
            else if (rdbXRP.Checked)
            {
                // Checks run in order. Over 70 is blocked. At 69 or 70, under 10 years gives a
                // warning, otherwise a no-regular-premium hint. Younger customers get a warning
                // under 10 years and the hint at 10 or 11 years. For example, age 50 with 11 years
                // shows the 12-year hint.
                if (alter > 70)
                {
                    lblLaufzeitXRPWarning.Visible = true;
                    lblLaufzeitXRPWarning.Text = "Für das gewählte Produkt liegt das Höchsteintrittsalter bei 70 Jahren.";
                }
                else if (alter > 68)
                {
                    if (laufzeit < 10)
                    {
                        lblLaufzeitXRPWarning.Visible = true;
                        lblLaufzeitXRPWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 10 Jahren vorausgesetzt.";
                    }
                    else
                    {
                        lblLaufzeitXRP.Visible = true;
                        lblLaufzeitXRP.Text = "Kein laufender Beitrag möglich (Höchsteintrittsalter 68 Jahre).";
                    }
                }
                else if (laufzeit < 10)
                {
                    lblLaufzeitXRPWarning.Visible = true;
                    lblLaufzeitXRPWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 10 Jahren vorausgesetzt.";
                }
                else if (laufzeit < 12)
                {
                    lblLaufzeitXRP.Visible = true;
                    lblLaufzeitXRP.Text = "Kein laufender Beitrag möglich (Mindestaufschubdauer hierfür 12 Jahre).";
                }
            }
            else if (rdbGNR.Checked)
            {
                // Checks run in order: entry age over 70, retirement age below the earliest
                // subsidised age, less than one year, then one to four years.
                if (alter > 70)
                {
                    lblLaufzeitGNRWarning.Text = "Für das gewählte Produkt liegt das Höchsteintrittsalter bei 70 Jahren.";
                    lblLaufzeitGNRWarning.Visible = true;
                }
                else if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.ERSTE) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
                {
                    // The earliest subsidised age is read again for the message text.
                    lblLaufzeitGNRWarning.Text = "Frühester Rentenbeginn mit " + Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente() + " Jahren möglich.";
                    lblLaufzeitGNRWarning.Visible = true;
                }
                else if (laufzeit < 1)
                {
                    lblLaufzeitGNRWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von einem Jahr vorausgesetzt.";
                    lblLaufzeitGNRWarning.Visible = true;
                }
                else if (laufzeit >= 1 && laufzeit < 5)
                {
                    // For example, 3 years shows only the no-regular-premium hint, not the
                    // warning.
                    lblLaufzeitGNR.Text = "Kein laufender Beitrag möglich (Mindestaufschubdauer hierfür 5 Jahre).";
                    lblLaufzeitGNRWarning.Visible = false;
                    lblLaufzeitGNR.Visible = true;
                }
            }

            // A nested fillGUI call from the combo or tariff handler also sets this to false when
            // it returns, before the outer call ends.
            updating = false;
        }

        /// <summary>
        /// Unlike the radio handlers, this one has no updating guard, so fillGUI's own assignment
        /// of cbRentenbeginn.Value fires it again. The re-entry writes back the same age and ends
        /// when the value stops changing. A null Value or typed text here is ignored.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only integer values are stored; null, or text typed into the DropDown-style editor,
            // returns early.
            if (!(cbRentenbeginn.Value is int))
                return;

            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
            fillGUI();
        }

        private void rdbRenten_CheckedChanged(object sender, EventArgs e)
        {
            // Each checked button overwrites the stored tariff. If no button is checked, the
            // stored choice is kept. This handler has no updating check.
            if (rdbGNR.Checked)
                investmentData.setProduktauswahl(Produktauswahl.GNR);

            if (rdbXRP.Checked)
                investmentData.setProduktauswahl(Produktauswahl.GNP);

            if (rdbFKP.Checked)
                investmentData.setProduktauswahl(Produktauswahl.FKP);

            // Re-run so the warnings match the newly chosen tariff.
            fillGUI();
        }

        private void rdbEFAAPM_CheckedChanged(object sender, EventArgs e)
        {
            // Skips the events raised while fillGUI writes the stored choice back to the buttons.
            if (updating)
                return;

            // With both buttons unchecked the stored choice is left unchanged; this handler never
            // sets NICHTGEWAEHLT.
            if (rdbAPM.Checked)
                investmentData.setInvestmentwahl(Investmentwahl.APM);

            if (rdbEFA.Checked)
                investmentData.setInvestmentwahl(Investmentwahl.EFA);
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            // Opens the base-class info box for this key, with the two title texts.
            this.openInfoBox("InfoInvestmentPLANERAnlageentscheidung", "Anlagemanagement", "Anlagemanagement");
        }
    }
}
