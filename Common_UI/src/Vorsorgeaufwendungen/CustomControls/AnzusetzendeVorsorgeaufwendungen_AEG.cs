/*
 * Fills a read-only summary of deductible retirement contributions. setData enables or disables
 * the Basisrente row and then calls fillGUI. fillGUI copies the employee and employer pension
 * contributions, the Basisrente contribution and their total from the input. From the output it
 * takes the capped eligible share and the final deductible amount.
 */
using System.Windows.Forms;
using ZaldeNor.Vorsorgeaufwendungen.AD2009;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class AnzusetzendeVorsorgeaufwendungen_AEG : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        public AnzusetzendeVorsorgeaufwendungen_AEG()
        {
            InitializeComponent();
        }

        public void setData(IInputVorsorgeaufwendungen2009 input, Common_Core.Model.Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen2009 output, bool basisrenteEnabled)
        {
            pnlBasisrente.Enabled = basisrenteEnabled;
            fillGUI(input, output);
        }

        private void fillGUI(IInputVorsorgeaufwendungen2009 input, Common_Core.Model.Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen2009 output)
        {
            // The designer text holds a {0} placeholder that is replaced here, so a later call
            // finds no placeholder and keeps the first name.
            lblBasisrente.Text =  string.Format(lblBasisrente.Text, Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getNameBasisrente());
            decimal ausgabenVersicherung = input.getSummeBeitragRentenversicherungArbeitnehmer();
            naVersicherung.Value = ausgabenVersicherung;

            decimal arbeitgeberanteil = input.getSummeBeitragRentenversicherungArbeitgeber();
            naBeitragRentenversicherung.Value = arbeitgeberanteil;

            decimal beitragBasisrente = input.getBeitragBasisrente();
            naBasisrente.Value = beitragBasisrente;
            naSummeAltersvorsorgebeitraege.Value = input.getSummeAltersvorsorgeBeitraege();
            // Rebuilt from a literal each call; with the current culture, 0.9 shows as 90 %.
            lblAnteilSummeAltersvorsorgebeitraege.Text = string.Format("davon {0:P0} (max. {1:C0})", input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent(), output.getMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009());
            naAnteilSummeAltersvorsorgebeitraege.Value = output.getAnrechenbareSummeAltersvorsorgeBeitraege2009();
            // The same employer amount fills both its own row and the subtraction row.
            naArbeitgeberanteil.Value = arbeitgeberanteil;
            naAbzugsfaehigeVorsorgeaufwendungen.Value = output.getAbzugsfaehigeAltersvorsorgeAufwendungen2009();
        }
    }
}
