/*
 * Lets the user edit the monthly VWL employer and employee contributions of two BAVArbG scenario
 * objects side by side: the SZ1 inputs, under "vorher", belong to the first object and the SZ2
 * inputs, under "nachher", to the second. The constructor loads both objects' amounts into the
 * inputs, and each input's Validated handler calls fillGUI to refresh the read-only totals. The
 * objects are changed only by OK; Cancel closes without writing anything.
 */
using Common_UI.ApplicationImplementation.Base;

using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;

using Tool_Core.BAVArbG;

using Tool_Core.BAVArbG.Model.SzenarioDaten;

namespace Tool_UI.BAVArbG.ApplicationFrames
{
    public partial class ErfassungVWL : UIDetailmasken
    {
       

        private readonly Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG;
        private readonly Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG2;

        public ErfassungVWL(Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG1, Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG21)
        {
                        
            // Must run before the assignments below, which fill the input controls it creates.
            InitializeComponent();

            this.registerKeyEventHandler(this);
            this.setVisualStyle();


            bAVArbG = bavArbG1;
            bAVArbG2 = bavArbG21;

            neVLAGBeitrag_SZ1.Value = bAVArbG.getVLArbeitgeber();
            neVLANBeitrag_SZ1.Value = bAVArbG.getVLArbeitnehmer();

            neVLAGBeitrag_SZ2.Value = bAVArbG2.getVLArbeitgeber();
            neVLANBeitrag_SZ2.Value = bAVArbG2.getVLArbeitnehmer();

            // Computes the totals once up front, because the Validated handlers fire only after
            // the user leaves an edited field.
            fillGUI();
        }

        public void fillGUI()
        {
            // Example: AG 40.00 plus AN 6.65 shows a total of 46.65. OK never writes the totals
            // back.
            naVLGesamtBeitrag_SZ1.Value = neVLAGBeitrag_SZ1.Value + neVLANBeitrag_SZ1.Value;
            naVLGesamtBeitrag_SZ2.Value = neVLAGBeitrag_SZ2.Value + neVLANBeitrag_SZ2.Value;
 	   }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // Copies the edited amounts into the objects that were passed in, so the caller reads
            // the new values from them after the dialog closes.
            bAVArbG.setVLArbeitnehmer(neVLANBeitrag_SZ1.Value);
            bAVArbG.setVLArbeitgeber(neVLAGBeitrag_SZ1.Value);

            bAVArbG2.setVLArbeitnehmer(neVLANBeitrag_SZ2.Value);
            bAVArbG2.setVLArbeitgeber(neVLAGBeitrag_SZ2.Value);

            this.Close();
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        private void neVLAGBeitrag_SZ1_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neVLAGBeitrag_SZ2_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neVLANBeitrag_SZ1_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neVLANBeitrag_SZ2_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }
    }
}
