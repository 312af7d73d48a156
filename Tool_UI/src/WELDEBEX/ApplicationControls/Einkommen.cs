/*
 * Income entry control that adds, for the prospect (VI) and the partner (PA), blocks for other
 * provision expenses, basis pension and health/care insurance. DataUpdated fills these from the
 * customer's scenario and shows partner health insurance only for married customers.
 * validateControl first requires VI to be privately insured and only then defers to the base
 * validation. The two button handlers open a modal entry form for one person and then reread that
 * person's expense sum.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.ButtonControls;
using Common_Base.Application;
using Common_Base.Config;
using Tool_UI.WELDEBEX.ApplicationFrames;

using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;

using Tool_UI.WELDEBEX.CustomControls.Einkommen;
using Common_Base.Config.Entities.Interfaces;
using Tool_Core.KVNR.Types.Enums;
using Tool_Core.KVNR.Model.SzenarioDaten;

namespace Tool_UI.WELDEBEX.ApplicationControls
{
    public partial class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        /// <summary>
        /// Guards against re-entrant DataUpdated calls, since base.DataUpdated and the child
        /// setData calls can trigger updates again; it is cleared before checkValidation runs.
        /// </summary>
        private Boolean updating = false;
        private Boolean isMasterTool = true;

        public Einkommen() : base()
        {
            InitializeComponent();


            // Key handlers and visual style are set up only when an application context exists.
            if (AppContextProvider.getApplicationContext() != null)
            {
                registerKeyEventHandler(this);
                setVisualStyle();
            }

        }


        public override void DataUpdated()
        {
            if (updating)
            {
                return;
            }
            updating = true;

            base.DataUpdated();

            // The cast requires the scenario to be a WELDEBEXSzenario; any other type throws
            // InvalidCastException.
            WELDEBEXSzenario kundenSzenario = (WELDEBEXSzenario)this.Kunde.getSzenario();

            naBeitraegeVorsorgeaufwendungen_VI.Value = kundenSzenario.getSummeSonstigeVorsorgeaufwendungen(VIPA.VI);

            erfassungBasisrenteWELDEBEX_VI.setData(VIPA.VI);
            erfassungKVVI.setData(VIPA.VI);


            // For an unmarried customer only the partner health-insurance block is hidden; the
            // partner sum and basis-pension fields are left as they were.
            if (Kunde.isVerheiratet())
            {
                naBeitraegeVorsorgeaufwendungen_PA.Value = kundenSzenario.getSummeSonstigeVorsorgeaufwendungen(VIPA.PA);
                erfassungBasisrenteWELDEBEX_PA.setData(VIPA.PA);

                erfassungKVPA.Visible = true;
                erfassungKVPA.setData(VIPA.PA);
            }
            else
            {
                erfassungKVPA.Visible = false;
            }

            updating = false;

            checkValidation();
        }


        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis erg = new ValidationErgebnis();
            WELDEBEXSzenario kundenSzenario = (WELDEBEXSzenario)this.Kunde.getSzenario();
            // Reads the first KVNR entry of VI, so that list must contain at least one element.
            KVNRDaten vi = kundenSzenario.getPersonendatenKVNR(VIPA.VI).getKVNRDaten().get(0);

            // Einkommen nur PKV, VI kann nicht von DB GKV versichert sein
            if (vi.VersicherungsSituation == VersicherungsSituation.PKV)
            {
                erg.setIsValid(true);
            }
            else
            {
                erg.setErrorMessage("VI muss privat versichert sein!");
                erg.setIsValid(false);
            }

            // Base validation runs only when the private-insurance check passed, otherwise its own
            // error is returned.
            if (erg.IsValid())
            {
                return base.validateControl();
            }
            else
            {
                return erg;
            }            
        }

        private void calcErfassungVorsorgeaufwendungen_Click(object sender, EventArgs e)
        {
            SonstigeVorsorgeaufwendungenForm frmToOpen = new SonstigeVorsorgeaufwendungenForm();
            frmToOpen.setKunde(Kunde, VIPA.VI);
            // ShowDialog blocks until the form closes, so the sum read next already includes the
            // edits made in it.
            frmToOpen.ShowDialog();
            naBeitraegeVorsorgeaufwendungen_VI.Value = ((WELDEBEXSzenario)Kunde.getSzenario()).getSummeSonstigeVorsorgeaufwendungen(VIPA.VI);
        }

        private void calcErfassungVorsorgeaufwendungen_PA_Click(object sender, EventArgs e)
        {
            SonstigeVorsorgeaufwendungenForm frmToOpen = new SonstigeVorsorgeaufwendungenForm();
            frmToOpen.setKunde(Kunde, VIPA.PA);
            frmToOpen.ShowDialog();
            naBeitraegeVorsorgeaufwendungen_PA.Value = ((WELDEBEXSzenario)Kunde.getSzenario()).getSummeSonstigeVorsorgeaufwendungen(VIPA.PA);
        }
    }
}
