/*
 * Fills a read-only box showing the basic-pension increase amount from 2004-scheme output. It sets
 * two amounts, a caption with the percentage and maximum, and the group title. It then enables or
 * greys out all five controls depending on the calculation variant.
 */
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Base.Config;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class ErhoehungsbetragBasisrente : UIBasisControl
    {

        #region Konstruktoren 


        public ErhoehungsbetragBasisrente()
        {
            InitializeComponent();
        }

        #endregion Konstruktoren


        #region Methoden

        /// <summary>
        /// When isSER is false and the year is 2020 or later, both amounts show 0. Otherwise, for
        /// example in 2019, they show the output's pre-check and credited contributions.
        /// </summary>
        public void setData(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen2004 output, ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten vorsorgeBerechnungsvarianten, bool isSER)
        {
            // Basisrente: Zeile 14 + 15 Abschnitt D/E, die Anzeigefelder
            if (isSER == false && input.getYear() > 2019)
            {
                naSummeBeitraege.Value = 0m;
                naAnteil.Value = 0m;
            }
            else
            {
                naSummeBeitraege.Value = output.getAnrechenbarerBeitragBasisrenteVorpruefung2004();
                naAnteil.Value = output.getAnrechenbarerBeitragBasisrente2004();
            }

            // The {0} in the title is replaced in place. A later call therefore finds no
            // placeholder and keeps the name inserted first.
            grpErhoehungsbetragBasisrente.Text = ((string.Format(grpErhoehungsbetragBasisrente.Text, ConfigManager.getInstance().getApplicationSettings().getNameBasisrente())));
            // Unlike the title, the caption is rebuilt from a fixed format string, so every call
            // refreshes the percentage and maximum.
            lblAnteil.Text = string.Format("davon {0:P0} (max. {1:C0})", input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent(), output.getMaxAbzugsfaehigerBeitragBasisrente2004()) ;

            // wenn Günstigerberechnung, dann den Bereich deaktivieren.
            if (vorsorgeBerechnungsvarianten != ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten.NurAktuelleBerechnung)
            {
                // Every variant other than NurAktuelleBerechnung greys out the block. Each child
                // is switched explicitly along with the group.
                grpErhoehungsbetragBasisrente.Enabled = false;
                lblSummeBeitraege.Enabled = false;
                naSummeBeitraege.Enabled = false;
                lblAnteil.Enabled = false;
                naAnteil.Enabled = false;
            }
            else
            {
                grpErhoehungsbetragBasisrente.Enabled = true;
                lblSummeBeitraege.Enabled = true;
                naSummeBeitraege.Enabled = true;
                lblAnteil.Enabled = true;
                naAnteil.Enabled = true;
            }
        }

        #endregion Methoden
    }
}
