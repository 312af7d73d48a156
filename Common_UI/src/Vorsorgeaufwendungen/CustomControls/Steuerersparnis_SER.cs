/*
 * Fills a read-only summary that compares deductible provident expenses under two legal regimes
 * and shows the resulting yearly and monthly tax saving. A caller pushes results in through
 * setData, and the fields are not meant to be edited by the user. Each info button opens a help
 * box through openInfoBox.
 */
using System;
using System.Windows.Forms;

using Infragistics.Win.Misc;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;

using Common_Core.Model.Adapter.Vorsorgeaufwendungen;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class Steuerersparnis_SER : UIBasisControl
    {
        public Steuerersparnis_SER()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Copies the computed output into the display fields; the marginal tax rate is passed in
        /// separately because it is not read from output.
        /// </summary>
        public void setData(OutputVorsorgeaufwendungen output, decimal grenzsteuersatz)
        {
            naVorsorgeaufwendungenAEG.Value = output.getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009();
            naVorsorgeaufwendungenAltesRecht.Value = output.getOutputVorsorgeaufwendungen2004().getIngesamtAbzugsfaehig2004();
            naSteuerersparnisAEG.Value = output.getSteuerersparnisAltEinkG();
            // Reads the value back from the yearly control that was just filled, so the yearly
            // assignment must run first; for example, 1,200 a year shows as 100 a month.
            naSteuerersparnisAEGProMonat.Value = naSteuerersparnisAEG.Value / 12;
            naSonstigeVorsorgeaufwenungenAEG.Value = output.getSonstigeVorsorgeaufwenungenAEG();
            naGrenzsteuersatz.Value = grenzsteuersatz;
        }

        private void infoVorsorgeaufwendungenAltesRecht_Click(object sender, EventArgs e)
        {
            // The first argument is the key of the help content, followed by the heading and the
            // window title.
            openInfoBox("InfoSteuerersparnisVorsorgeaufwendungenNachAltemRecht", "Vorsorgeaufwendungen nach Rechtslage 2004", "Info Vorsorgeaufwendungen");
        }
        private void infoVorsorgeaufwendungenAEG_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoSteuerersparnisVorsorgeaufwendungenNachAltEinkG", "Vorsorgeaufwendungen nach Rechtslage 2009", "Info Vorsorgeaufwendungen");
        }
    }
}
