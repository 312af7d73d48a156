/*
 * Fills the read-only currency fields and captions of a group box that shows the deduction of
 * contributions step by step, taking the values from a 2004-style output object. setData must run
 * after the constructor, because it writes into controls that InitializeComponent creates.
 * Captions use the {0:C0} format, so amounts appear as whole-unit currency in the current culture.
 */
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.Base;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class AbzugAltersVorsorgeaufwendungen_AltesRecht : UIBasisControl
    {
        public AbzugAltersVorsorgeaufwendungen_AltesRecht()
        {
            InitializeComponent();
        }

        public void setData(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen2004 output, VorsorgeBerechnungsvarianten vorsorgeBerechnungsvarianten, bool isSER)
        {
            // b is true only for the variant with basic pensions, and it picks the suffix that is
            // appended to the sum caption.
            bool b = vorsorgeBerechnungsvarianten.Equals(VorsorgeBerechnungsvarianten.mitBasisrenten);
            this.lblSummeBeitraege.Text = string.Format("Summe Beiträge {0}", VorsorgeaufwendungenTexte.varohnemitBasisrente(b));

            // When isSER is false and the year is after 2019 (for example 2020), all six amount
            // fields show 0. For 2019, or whenever isSER is true, the output's values are shown.
            if (!isSER && input.getYear() > 2019)
            {
                naSummeBeitraege.Value = 0m;
                naVorwegabzugNachKuerzung.Value = 0m;
                naVerbleibendeBeitraegeNachVorwegabzug.Value = 0m;
                naGrundhoechstbetrag.Value = 0m;
                naVerbleibendeBeitraegeNachGrundhoechsbetrag.Value = 0m;
                naHaelftigerHoechstbetrag.Value = 0m;
            }
            else
            {
                naSummeBeitraege.Value = output.getSummeBeitraege2004();
                naVorwegabzugNachKuerzung.Value = output.getVorwegabzugNachKuerzung2004();
                naVerbleibendeBeitraegeNachVorwegabzug.Value = output.getVerbleibendeBeitraegeNachKuerzung2004();
                naGrundhoechstbetrag.Value = output.getAnrechenbarerGrundhoechstbetrag2004();
                naVerbleibendeBeitraegeNachGrundhoechsbetrag.Value = output.getVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004();
                naHaelftigerHoechstbetrag.Value = output.getAnrechenbarerHaelftigerGrundhoechstbetrag2004();
            }

            // These captions are set in both cases, so they still show the output's maximums even
            // when the fields above were zeroed.
            this.lblVorwegabzug.Text = string.Format("Vorwegabzug (max. {0:C0})", output.getVorwegabzug2004());
            this.lblKuerzung.Text = string.Format("Kürzung ({0:C0})", output.getKuerzung2004());
            this.lblVorwegabzugNachKuerzung.Text = string.Format("Vorwegabzug nach Kürzung (max. {0:C0})", output.getMaxVorwegabzugNachKuerzung2004());
            this.lblGrundhoechstbetrag.Text = string.Format("Grundhöchstbetrag (max. {0:C0})", output.getMaxGrundhoechstbetrag2004());
            this.lblHaelftigerHoechstbetrag.Text = string.Format("hälftiger Höchstbetrag (max. {0:C0})", output.getMaxHaelftigerGrundhoechstbetrag2004());
        }
    }
}
