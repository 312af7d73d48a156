/*
 * Edits the employer subsidy settings for the scenario and person picked by the passed VIPA,
 * writing each change straight into the shared Kunde model. The constructor stores the model's
 * current values, then fillGUI shows them next to monthly figures that rente derives from yearly
 * amounts. Every edit handler writes the new value to the model and calls fillGUI, so the
 * read-only result fields update at once. Because changes take effect immediately, FormClosing
 * writes the stored values back unless the dialog was closed with OK.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;

namespace Common_UI.ApplicationFrames
{
    public partial class ErfassungArbeitgeberzuschuss : ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary>
        /// Values captured at opening; FormClosing writes them back to the model when the dialog is
        /// not confirmed.
        /// </summary>
        private readonly VersorgungswegRente rente;
        private readonly decimal fixerArbeitgeberZuschuss;
        private readonly decimal prozentualerZuschuss;
        private readonly decimal vlArbeitgeberzuschuss;
        private readonly bool hatVLArbeitgeberzuschuss;
        private readonly VIPA vipa;
        private readonly bool hatWeitergabe;
        private readonly bool hatBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;

        public ErfassungArbeitgeberzuschuss(VersorgungswegRente rente1, VIPA vipa1)
        {
            // Controls and their event handlers must exist before fillGUI can fill them.
            InitializeComponent();
            registerKeyEventHandler(this);
            this.rente = rente1;
            this.vipa = vipa1;
            // Snapshot is taken before fillGUI runs, because setting the checkboxes there can fire
            // CheckedChanged handlers that write to the model.
            fixerArbeitgeberZuschuss = Kunde.getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss();
            prozentualerZuschuss = Kunde.getSzenario().getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            vlArbeitgeberzuschuss = Kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();
            hatVLArbeitgeberzuschuss = Kunde.getSzenario().getBAVAGDaten(vipa).isVLUmwandlung();
            hatWeitergabe = Kunde.getSzenario().getBAVAGDaten(vipa).isWeitergabeAGSVErsparnis();
            hatBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = Kunde.getSzenario().getBAVAGDaten(vipa).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();

            fillGUI();
            setVisualStyle();
        }

        private void fillGUI()
        {
            // rente returns yearly amounts, so each is divided by 12 for monthly display, e.g.
            // 2400 per year shows as 200.
            neBruttobeitrag.Value = rente.getSparleistungAktuellesJahr(vipa) / 12;
            // The fixed subsidy is stored as a monthly amount and is shown without division.
            neFixerZuschuss.Value = Kunde.getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss();
            neProzentualerZuschuss.Value = rente.getProzentualerArbeitgeberZuschuss(vipa) / 12;
            neUmwandlung.Value = rente.getEntgeltumwandlung(vipa) / 12;
            neProzentualerZuschussInput.Value = Kunde.getSzenario().getBAVAGDaten(vipa).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            neVLArbeitgeberzuschuss.Value = Kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();

            // If the value changes, this fires chkWeitergabe_CheckedChanged, which writes the same
            // flag back and calls fillGUI once more; on that second pass the value is unchanged,
            // so the event does not fire again.
            chkWeitergabe.Checked = Kunde.getSzenario().getBAVAGDaten(vipa).isWeitergabeAGSVErsparnis();
            chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Checked = Kunde.getSzenario().getBAVAGDaten(vipa).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
            naWeitergabe.Value = rente.getAGBeitragSVErsparnis(vipa) / 12;

        }

        private void neFixerZuschuss_Validated(object sender, EventArgs e)
        {
            decimal newValue = neFixerZuschuss.Value;
            // Caps the fixed subsidy at the monthly gross contribution, e.g. with 2400 per year,
            // entering 250 stores 200.
            if (newValue > rente.getSparleistungAktuellesJahr(vipa) / 12)
            {
                Kunde.getSzenario().getBAVAGDaten(vipa).setFixerArbeitgeberZuschuss(rente.getSparleistungAktuellesJahr(vipa) / 12);
            }
            else
            {
                Kunde.getSzenario().getBAVAGDaten(vipa).setFixerArbeitgeberZuschuss(newValue);
            }

            // Redraws so the field shows the capped value and the derived amounts use it.
            fillGUI();
        }

        private void neProzentualerZuschussInput_Validated(object sender, EventArgs e)
        {
            // The input allows at most 100 through MaxValue; the value is stored as a decimal
            // percentage.
            Kunde.getSzenario().getBAVAGDaten(vipa).setProzentualerArbeitgeberZuschussEntgeltumwandlung((decimal)neProzentualerZuschussInput.Value);
            fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void neVLArbeitgeberzuschuss_Validated(object sender, EventArgs e)
        {
            decimal newValue = neVLArbeitgeberzuschuss.Value;

            // A zero amount turns VL conversion off; any other amount, even a negative one, turns
            // it on.
            if (newValue == 0)
            {
                Kunde.getSzenario().getBAVAGDaten(vipa).setVLUmwandlung(false);
            }
            else
            {
                Kunde.getSzenario().getBAVAGDaten(vipa).setVLUmwandlung(true);
            }

            Kunde.getPerson(vipa).getLohndaten().setVLBeitragArbeitgeber(newValue);
            // Marks rente as changed so its derived amounts reflect the new VL contribution.
            rente.setDirty(true);
            fillGUI();
        }

        private void ErfassungArbeitgeberzuschuss_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Covers Cancel and any other way of closing, such as the window's close box, where
            // DialogResult is not OK.
            if (DialogResult != DialogResult.OK)
            {
                Kunde.getSzenario().getBAVAGDaten(vipa).setFixerArbeitgeberZuschuss(fixerArbeitgeberZuschuss);
                Kunde.getSzenario().getBAVAGDaten(vipa).setProzentualerArbeitgeberZuschussEntgeltumwandlung(prozentualerZuschuss);
                Kunde.getPerson(vipa).getLohndaten().setVLBeitragArbeitgeber(vlArbeitgeberzuschuss);
                Kunde.getSzenario().getBAVAGDaten(vipa).setVLUmwandlung(hatVLArbeitgeberzuschuss);
                Kunde.getSzenario().getBAVAGDaten(vipa).setWeitergabeAGSVErsparnis(hatWeitergabe);
                Kunde.getSzenario().getBAVAGDaten(vipa).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(hatBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
            }
        }

        private void chkWeitergabe_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getSzenario().getBAVAGDaten(vipa).setWeitergabeAGSVErsparnis(chkWeitergabe.Checked);
            fillGUI();
        }

        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getSzenario().getBAVAGDaten(vipa).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Checked);
            fillGUI();
        }
    }
}
