/*
 * Fills a read-only summary of pension contribution amounts for the customer and, when married,
 * the spouse. setData takes each label's designer text as a format template, fills the amount
 * fields from the output data, or zeros them outside the covered cases, and hides the spouse rows
 * for unmarried customers.
 */
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class AnzusetzendeVorsorgeaufwendungen_AltesRecht : UIBasisControl
    {
        public AnzusetzendeVorsorgeaufwendungen_AltesRecht()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Each label's current text is the format template, so after one call the placeholder is
        /// gone and a later call leaves the label text unchanged.
        /// </summary>
        public void setData(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen output, bool basisrenteEnabled, bool isSER)
        {
            this.pnlBasisrenteVI.Enabled = basisrenteEnabled;
            this.pnlBasisrente_PA.Enabled = basisrenteEnabled;

            this.lblVersicherung_VI.Text = string.Format(this.lblVersicherung_VI.Text, Common_Core.Util.VorsorgeaufwendungenTexte.getTextPflichtversorgung(Kunde.getInteressent().getPflichtversorgung()));
            this.lblBasisrente_VI.Text = string.Format(this.lblBasisrente_VI.Text, ConfigManager.getInstance().getApplicationSettings().getNameBasisrente());

            // Stays 0 in the else branch, so the other-contributions field then also shows 0.
            decimal beitraegeAllerSonstigenVorsorgeaufwendungen = 0;

            // Amounts appear only for isSER or years before 2020; for example, year 2021 with
            // isSER false zeroes all four fields.
            if (isSER || input.getYear()<2020)
            {
                this.naVersicherung_VI.Value = output.getInputVorsorgeaufwendungen().getBeitragRentenversicherungArbeitnehmer(VIPA.VI);
                this.naBasisrente_VI.Value = output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.VI);
                
                beitraegeAllerSonstigenVorsorgeaufwendungen = input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();

                // For unmarried customers the spouse fields are not set here; their rows are
                // hidden further down.
                if (Kunde.isVerheiratet())
                {
                    this.naVersicherung_PA.Value = output.getInputVorsorgeaufwendungen().getBeitragRentenversicherungArbeitnehmer(VIPA.PA);
                    this.naBasisrente_PA.Value = output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.PA);
                }
            }
            else
            {
                this.naVersicherung_VI.Value = 0;
                this.naBasisrente_VI.Value = 0;
                this.naVersicherung_PA.Value = 0;
                this.naBasisrente_PA.Value = 0;
            }

            this.pnlVersicherung_PA.Visible = Kunde.isVerheiratet() ;
            this.pnlBasisrente_PA.Visible = Kunde.isVerheiratet();

            // Spouse labels are formatted only when married, since only then are their rows
            // visible.
            if (Kunde.isVerheiratet())
            {
                this.lblVersicherung_PA.Text = string.Format(this.lblVersicherung_PA.Text, Common_Core.Util.VorsorgeaufwendungenTexte.getTextPflichtversorgung(Kunde.getEhegatte().getPflichtversorgung()));
                this.lblBasisrente_PA.Text = string.Format(this.lblBasisrente_PA.Text, ConfigManager.getInstance().getApplicationSettings().getNameBasisrente());
            }

            this.naSonstigeVorsorgeaufwendungen.Value = beitraegeAllerSonstigenVorsorgeaufwendungen;
        }
    }
}
