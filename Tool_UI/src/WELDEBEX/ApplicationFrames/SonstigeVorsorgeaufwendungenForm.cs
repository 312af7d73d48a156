/*
 * Fills a detail form with one input row for each other provision expense of one person. setKunde
 * has to be called after construction. It stores the customer and VIPA, reads the current scenario
 * as a WELDEBEXSzenario and appends one ErfassungSonstigerVorsorgaufwand per expense to the
 * top-down flow panel.
 */
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Tool_UI.WELDEBEX.CustomControls.Einkommen;

namespace Tool_UI.WELDEBEX.ApplicationFrames
{
    public partial class SonstigeVorsorgeaufwendungenForm : UIDetailmasken
    {
        Kunde kunde = null;
        VIPA vipa = VIPA.Keine;

        public SonstigeVorsorgeaufwendungenForm()
        {
            InitializeComponent();
        }

        internal void setKunde(Kunde k, VIPA vipa)
        {
            this.kunde = k;
            this.vipa = vipa;
            // The cast throws InvalidCastException if the scenario is not a WELDEBEXSzenario.
            WELDEBEXSzenario szenario = (WELDEBEXSzenario)Kunde.getSzenario();

            // Rows are appended, not replaced, so the panel holds exactly one row per expense only
            // when this runs once per form.
            foreach (SonstigerVorsorgeaufwand sva in szenario.getPersonendatenWELDEBEX(vipa).getVorsorgeaufwendungenSonstige())
            {
                ErfassungSonstigerVorsorgaufwand erfassungSonstigerVorsorgaufwand = new ErfassungSonstigerVorsorgaufwand(sva);
                flowLayoutPanel1.Controls.Add(erfassungSonstigerVorsorgaufwand);
            }
        }
    }
}
