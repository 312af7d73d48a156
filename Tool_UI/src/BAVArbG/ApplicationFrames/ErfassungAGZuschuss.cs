/*
 * Edits the employer subsidy of two BAVArbG objects side by side, each as a fixed amount and a
 * percentage. The constructor stores both objects and copies their values into the four inputs. OK
 * writes all four values back and closes the dialog, while Cancel only closes it, so the objects
 * change only through OK.
 */
using System;
using System.Windows.Forms;
using EvraRia;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.BAVArbG.Model.SzenarioDaten;

namespace Tool_UI.BAVArbG.ApplicationFrames
{
    public partial class ErfassungAGZuschuss : UIDetailmasken
    {
        /// <summary>
        /// Shown in the "vorher" column; the second object fills the "nachher" column.
        /// </summary>
        readonly Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG;
        readonly Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG2;

        public ErfassungAGZuschuss(Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG1, Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bavArbG21)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            this.bAVArbG = bavArbG1;
            this.bAVArbG2 = bavArbG21;
            // Must run after both fields are assigned, because it reads from them.
            fillGUI();
        }

        public void fillGUI()
        {
            neAGZUschuss_SZ1.Value = this.bAVArbG.getAGZuschuss();
            neAGZuschussProzent_SZ1.Value = this.bAVArbG.getAGZuschussProzent();

            neAGZUschuss_SZ2.Value = this.bAVArbG2.getAGZuschuss();
            neAGZuschussProzent_SZ2.Value = this.bAVArbG2.getAGZuschussProzent();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.bAVArbG.setAGZuschuss(neAGZUschuss_SZ1.Value);
            this.bAVArbG.setAGZuschussProzent((decimal)neAGZuschussProzent_SZ1.Value);

            this.bAVArbG2.setAGZuschuss(neAGZUschuss_SZ2.Value);
            this.bAVArbG2.setAGZuschussProzent((decimal)neAGZuschussProzent_SZ2.Value);
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
