/*
 * Shows deductible Vorsorgeaufwendungen as three read-only currency fields: the amount under the
 * law from 2010, the amount under the 2004 law, and the resulting deductible sum. The two info
 * buttons open explanatory texts. Nothing is shown until setData fills the fields, and the control
 * keeps no state of its own.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win;
using Common_UI.Components.Input;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using Common_Core;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{       
    public partial class AbzugVorsorgeaufwendungen_Ab2010 : UIBasisControl
    {
        

        public AbzugVorsorgeaufwendungen_Ab2010()
        {
            // Dieser Aufruf ist für den Windows Form-Designer erforderlich.
            InitializeComponent();
        }

        public void setData(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen output, bool isSER)
        {
            naVorsorgeaufwendungenBEG.Value = output.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();
            // Example: for year 2020 with isSER false, the 2004 field shows 0 and the sum equals
            // the 2010 amount. For year 2019, or when isSER is true, both values come from the
            // output.
            if (!isSER && input.getYear() > 2019)
            {
                naVorsorgeaufwendungenAltesRecht.Value = 0;
                naAbzugsfaehigeVorsorgeaufwendungen.Value = output.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();
            }
            else
            {
                naVorsorgeaufwendungenAltesRecht.Value = output.getIngesamtAbzugsfaehig2004();
                // The sum is taken directly from the output and is not computed from the two
                // fields above it.
                naAbzugsfaehigeVorsorgeaufwendungen.Value = output.getVorsorgeaufwendungen();
            }
        }

        private void infoButtonBEG_Click(object sender, EventArgs e)
        {
            // The second argument repeats the text of the label beside this button.
            this.openInfoBox("InfoVorsorgeaufwendungenNachBuergerEntlG", "Vorsorgeaufwendungen nach Rechtslage ab 2010", "Info Vorsorgeaufwendungen");
        }

        private void infoButtonAltesRecht_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoSteuerersparnisVorsorgeaufwendungenNachAltemRecht", "Vorsorgeaufwendungen nach Rechtslage 2004", "Info Vorsorgeaufwendungen");
        }
    }
}
