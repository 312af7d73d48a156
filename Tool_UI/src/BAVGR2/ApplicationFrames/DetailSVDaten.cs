/*
 * Shows a person's employee social-insurance contributions from a BAV conversion result in
 * read-only currency fields. The constructor fills the fields and hides rows that don't apply to
 * the person, and the buttons set the dialog result and close.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.BAV.Output;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;

namespace Tool_UI.BAVGR2.ApplicationFrames
{
    public partial class DetailSVDaten : UIDetailmasken
    {
        public DetailSVDaten(IPerson person, IOutputBAV_Umwandlung outputBav)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // The pension row shows whenever the scheme is statutory or not set.
            panelRente.Visible = person.getPflichtversorgung() == Pflichtversorgung.gesetzlich || person.getPflichtversorgung() == null;
            naBeitragRV.Value = outputBav.getRVBeitragGesetzlicheRenteAN();
            // The unemployment row is filled unconditionally and its panel is never hidden here.
            naBeitragAV.Value = outputBav.getAVBeitragAN();

            // Health and care contributions are shown and filled together, only for statutory
            // health insurance.
            if (person.getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.gesetzlich)
            {
                pnlKrankversicherung.Visible = true;
                pnlPflege.Visible = true;
                naBeitragKV.Value = outputBav.getKVBeitragAN();
                naBeitragPV.Value = outputBav.getPVBeitragAN();
            }
            else
            {
                // For any other status both rows are hidden and their fields are left without an
                // assigned value.
                pnlKrankversicherung.Visible = false;
                pnlPflege.Visible = false;
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// The designer sets btnAbbrechen hidden, so a click reaches this only if it is made
        /// visible.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
