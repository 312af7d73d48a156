/*
 * Displays the Alterseinkünftegesetz results for Vorsorgeaufwendungen. setData passes the input
 * and the 2009 part of the output to the two child controls, then writes the total deductible
 * amount into the read-only currency field below them.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using Common_Core;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.AD2009;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class AEG : UIBasisControl
    {  
        public AEG()
        {
            // Dieser Aufruf ist für den Windows Form-Designer erforderlich.
            InitializeComponent();
        }
       
        public void setData(IInputVorsorgeaufwendungen2009 input, OutputVorsorgeaufwendungen output, bool basisrenteEnabled)
        {
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.setData(input, output.getOutputVorsorgeaufwendungen2009());
            // Only this child control receives the basisrenteEnabled flag.
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.setData(input,  output.getOutputVorsorgeaufwendungen2009(), basisrenteEnabled);
            // The total comes from the same 2009 output object the child controls were given.
            this.naAbzugsfaehigGesamt_AltEinkG.Value = output.getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009();
        }
    }
}
