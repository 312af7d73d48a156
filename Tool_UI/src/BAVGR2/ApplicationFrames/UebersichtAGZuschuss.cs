/*
 * Shows a read-only dialog with up to three employer-subsidy columns, one UCAGZuschuss per entry
 * of the outputs array. Each column gets one output, a fixed employer subsidy taken from the
 * customer's BAVGRSzenario2 for the given VIPA, and its column number. Columns 2 and 3 appear only
 * when the array is long enough. Outside suggestion mode, column 3 shows a combination of outputs
 * 0 and 1 rather than outputs[2]. Both buttons set a DialogResult and close the dialog.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config.Entities;
using Common_Base.Config;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace Tool_UI.BAVGR2.ApplicationFrames
{
    public partial class UebersichtAGZuschuss : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {


        #region internal Methods
        /// <summary>
        /// The outputs array needs at least one element, or indexing outputs[0] throws.
        /// </summary>
        public UebersichtAGZuschuss(Common_Core.Model.Kundendaten.Kunde kunde, VIPA vipa, Common_Core.Model.Adapter.BAV.Output.IOutputBAV[] outputs, bool isUseVorschlaege)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();



            // The cast throws if the customer's scenario is not a BAVGRSzenario2.
            Tool_Core.BAVGR2.Model.SzenarioDaten.BAVGRSzenario2 szenario = (Tool_Core.BAVGR2.Model.SzenarioDaten.BAVGRSzenario2)kunde.getSzenario();

            // Column 1 always uses the fixed subsidy of Weg 1.
            ucagZuschuss1.setData(outputs[0], szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss(), 1, isUseVorschlaege);
            if (outputs.Length > 1)
            {
                ucagZuschuss2.Visible = true;
                // In suggestion mode, or when the second subsidy is not in use, column 2 reuses
                // Weg 1's amount; otherwise it takes Weg 2's.
                decimal agZuschuss = 0;
                if (isUseVorschlaege)
                    agZuschuss = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss();
                else if (szenario.getPersonBAVGR(vipa).isUseAGZuschuss2())
                    agZuschuss = szenario.getPersonBAVGR(vipa).getBAVDatenWeg2().getFixerArbeitgeberZuschuss();
                else 
                    agZuschuss = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss();
                ucagZuschuss2.setData(outputs[1], agZuschuss, 2, isUseVorschlaege);
            }
            else
            {
                // With a single output, both column 2 and column 3 are hidden.
                ucagZuschuss2.Visible = false;
            }

            if (outputs.Length > 2)
            {
                ucagZuschuss3.Visible = true;
                decimal originaerFixerArbeitsgeberzuschuss;
                Common_Core.Model.Adapter.BAV.Output.IOutputBAV ausgabeAgZuschuss3;
                // Example: Weg 1 is 50 and Weg 2 is 30. In suggestion mode the amount is 50 with
                // outputs[2]. Otherwise it is 80 when the second subsidy is in use, or 50 * 2 =
                // 100 when it is not.
                if (isUseVorschlaege){ 
                    originaerFixerArbeitsgeberzuschuss = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss();
                    ausgabeAgZuschuss3 = outputs[2];
                }
                else{
                    if (szenario.getPersonBAVGR(vipa).isUseAGZuschuss2()){
                        originaerFixerArbeitsgeberzuschuss =  szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss() + 
                                szenario.getPersonBAVGR(vipa).getBAVDatenWeg2().getFixerArbeitgeberZuschuss();
                    }
                    else{
                        originaerFixerArbeitsgeberzuschuss = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().getFixerArbeitgeberZuschuss() * 2;
                    }
                    // Outside suggestion mode outputs[2] is never shown; the scenario derives the
                    // third column's output from the first two outputs.
                    ausgabeAgZuschuss3 = szenario.calcAGZuschuss12(outputs[0], outputs[1]);
                }
                ucagZuschuss3.setData(ausgabeAgZuschuss3, originaerFixerArbeitsgeberzuschuss, 3, isUseVorschlaege);
            }
            else
            {
                ucagZuschuss3.Visible = false;
            }
        }

        #endregion




        #region Event Handling
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Closes with OK; the cancel button is hidden in the designer, so this is the dialog's
            // normal exit.
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }
        #endregion

    }
}
