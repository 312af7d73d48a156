using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Infragistics.Win.Misc;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.UltraWinEditors;

namespace Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten
{
    /// <summary>
    /// Mit dieser Maske kann man eine näherungsweise Berechnung der Nebenkosten vornehmen. Der Berater gibt die 
    /// Größe des von der Immobilie genutzen Wohnraums sowie den Betrag der Nebenkosten je Quadratmeter an. Die Gesamt-
    /// nebenkosten werden berechnet und im übergeordneten Dialogfenster dargestellt. In diesem Dialogfenster ist auch ein
    /// Info- Button verfügbar, der eine Übersicht der einzelnen Nebenkostenpositionen einblendet.
    /// </summary>
    public partial class NebenkostenWohnflaeche : UIDetailmasken
    {
        /// <summary>
        /// The scenario is shared with the caller; every edit here is written straight into it, so
        /// Cancel must undo changes explicitly when the form closes.
        /// </summary>
        private readonly ELLERELSzenario szenario;

        /// <summary>
        /// Area and cost per square metre when the form opened; Cancel restores them.
        /// </summary>
        private readonly int quadratmeter_old;
        private readonly decimal nebenkostenJeQuadratmeter_old;

        public NebenkostenWohnflaeche(ELLERELSzenario szenario1)
        {
            szenario = szenario1;
            quadratmeter_old = szenario.getELLERELDaten().getAnzahlQuadratmeter();
            nebenkostenJeQuadratmeter_old = szenario.getELLERELDaten().getNebenkostenJeQuadratmeter();
            InitializeComponent();
            // Runs after InitializeComponent so the input controls exist before they are filled
            // from the scenario.
            fillUI();
        }

        //-------------------------------------------------------------------------------
        private void fillUI()
        {
            neQuadratmeter.Value = szenario.getELLERELDaten().getAnzahlQuadratmeter();
            neNebenkostenProQuadradmeter.Value = szenario.getELLERELDaten().getNebenkostenJeQuadratmeter();
            neNebenkostenWohnflaeche.Value = szenario.getELLERELDaten().getNebenkostenWohnflaeche();
        }

        //-------------------------------------------------------------------------------


        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        //-------------------------------------------------------------------------------


        private void btnInfoNebenkostenProQuadratmeter_Click(object sender, EventArgs e)
        {
            InfoNebenkostenProQuadratmeter dlg = new InfoNebenkostenProQuadratmeter(szenario);
            dlg.ShowDialog();
        }
        //-------------------------------------------------------------------------------


        private void neQuadratmeter_Validated(object sender, EventArgs e)
        {
            // The model is updated first and the form refilled afterwards, so the total field only
            // changes once the value has left the control.
            szenario.getELLERELDaten().setAnzahlQuadratmeter((int)neQuadratmeter.Value);
            fillUI();
        }

        //-------------------------------------------------------------------------------


        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        //-------------------------------------------------------------------------------


        private void neNebenkostenProQuadradmeter_Validated(object sender, EventArgs e)
        {
            szenario.getELLERELDaten().setNebenkostenJeQuadratmeter(neNebenkostenProQuadradmeter.Value);
            fillUI();
        }

        //-------------------------------------------------------------------------------


        private void NebenkostenWohnflaeche_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Cancel restores area and cost per square metre to the values they had when the form opened.
            switch (DialogResult)
            {
                case DialogResult.Cancel:
                    szenario.getELLERELDaten().setAnzahlQuadratmeter(quadratmeter_old);
                    szenario.getELLERELDaten().setNebenkostenJeQuadratmeter(nebenkostenJeQuadratmeter_old);
                    break;
                case DialogResult.OK:
                    break;
            }
            // Jährliche Nebenkosten zum Berechnungsparameters legen
            szenario.getELLERELDaten().setAktuelleNebenkosten(szenario.getELLERELDaten().getNebenkostenWohnflaeche() * 12);
        }

        //-------------------------------------------------------------------------------


        private void neQuadratmeter_KeyDown(object sender, KeyEventArgs e)
        {
            // Also wired to the cost-per-square-metre field, so Return moves focus onward in both
            // inputs and triggers their Validated handlers.
            if (e.KeyCode == Keys.Return)
            {
                ProcessTabKey(true);
            }
        }
    }

}
