/*
 * Shows a read-only dialog comparing four social insurance contribution sums (pension,
 * unemployment, health, care) of two scenarios side by side: the first scenario fills the "vorher"
 * column and the second the "nachher" column. The constructor builds the designer layout, then
 * copies each sum into its matching field.
 */
using System;
using System.Windows.Forms;
using Tool_Core;
using Tool_Core.BAVArbG.Model.SzenarioDaten;

namespace Tool_UI.BAVArbG.ApplicationFrames
{
    public partial class DetailSVDaten : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        public DetailSVDaten(Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG, Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG2)
        {
            // Must run first, because it creates the currency fields that are filled below.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            this.naBeitragRVSZ1.Value = bavArbG.getOutputArbGR().getSummeRV();
            this.naBeitragAVSZ1.Value = bavArbG.getOutputArbGR().getSummeAV();
            this.naBeitragKVSZ1.Value = bavArbG.getOutputArbGR().getSummeKV();
            this.naBeitragPVSZ1.Value = bavArbG.getOutputArbGR().getSummePV();

            this.naBeitragRVSZ2.Value = bavArbG2.getOutputArbGR().getSummeRV();
            this.naBeitragAVSZ2.Value = bavArbG2.getOutputArbGR().getSummeAV();
            this.naBeitragKVSZ2.Value = bavArbG2.getOutputArbGR().getSummeKV();
            this.naBeitragPVSZ2.Value = bavArbG2.getOutputArbGR().getSummePV();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // The cancel button is hidden in the designer, so users normally close the dialog
            // through the OK button with the "Schließen" caption.
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Close();
        }

    }
}
