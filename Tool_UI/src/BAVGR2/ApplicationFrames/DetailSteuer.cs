/*
 * Shows three tax deduction amounts taken from the output object in read-only currency fields,
 * filled once by the constructor; each button handler sets DialogResult before closing the dialog.
 */
using System;
using System.Windows.Forms;

using Common_Core.Model.Adapter.BAV.Output;

namespace Tool_UI.BAVGR2.ApplicationFrames
{
    public partial class DetailSteuer : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        public DetailSteuer(IOutputBAV_Umwandlung outputBav)
        {
            // Must run first, because the currency fields assigned below are created here.
            InitializeComponent();

            registerKeyEventHandler(this);
            setVisualStyle();

            naLSTLZZ.Value = outputBav.getLST();
            naKirchensteuer.Value = outputBav.getKIST();
            naSOLZLZZ.Value = outputBav.getSOLZ();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Only reachable if btnAbbrechen is made visible, since the designer hides it.
            DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
