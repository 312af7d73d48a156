/*
 * Shows the monthly statutory health insurance total for one situation and lets the user open the
 * GKV entry dialog. setData stores the KVNR data, VIPA, output service and situation index, then
 * calls fillGUI. fillGUI hides the Erfassen button for voluntarily insured persons and shows the
 * yearly total, including the private supplement, divided by 12. After the dialog closes, fillGUI
 * runs again and rereads the service.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_UI.WELDEBEX.ApplicationFrames.Einkommen;


namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    public partial class SituationGKV : UIBasisControl
    {
        KVNRDaten kvnrDaten;
        VIPA vipa;
        IOutputKVNRService outputKvnrService;
        /// <summary>
        /// Identifies which situation the entry dialog edits.
        /// </summary>
        int indexSituation;

        public SituationGKV()
        {
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() == null) return;
        }
        public void setOutputKvnrService(IOutputKVNRService outputKvnrService)
        {
            this.outputKvnrService = outputKvnrService;
        }

        public IOutputKVNRService getOutputKvnrService()
        {
            return outputKvnrService;
        }
        public void setVIPA(VIPA value)
        {
            this.vipa = value;
        }

        public VIPA getVIPA()
        {
            return vipa;
        }
        public void setKVNRDaten(KVNRDaten value)
        {
            this.kvnrDaten = value;
        }

        public KVNRDaten getKVNRDaten()
        {
            return kvnrDaten;
        }
        public void setIndexSituation(int value)
        {
            this.indexSituation = value;
        }

        public int getIndexSituation()
        {
            return indexSituation;
        }

        /// <summary>
        /// Every field is set before fillGUI, because it reads the output service through its
        /// getter; a null service would throw there.
        /// </summary>
        public void setData(KVNRDaten kvnrDaten1, VIPA vipa1, IOutputKVNRService outputKvnrService1, int indexSituation1)
        {
            setKVNRDaten(kvnrDaten1);
            setVIPA(vipa1);
            setOutputKvnrService(outputKvnrService1);
            setIndexSituation(indexSituation1);
            fillGUI();
        }

        public override void fillGUI()
        {
            // The button is shown for every status except Freiwillig.
            this.calcGesamtbeitrag.Visible = getOutputKvnrService().getStatusGesetzlicheKrankenversicherung() != VersicherungsstatusGKVPV.Freiwillig;
            // Converts the yearly amount to a monthly one, for example 4800 per year shows as 400.
            this.naGesamtbeitrag.Value = getOutputKvnrService().getGKV().getGesamtbeitrag_MitPrivaterZusatz() / 12;
        }

        protected virtual void calcGesamtbeitrag_Click(object sender, System.EventArgs e)
        {
            // The modal dialog receives the same data, VIPA and index. fillGUI runs only after the
            // dialog is closed.
            ErfassungGKV erfassungGKV = new ErfassungGKV(getKVNRDaten(),getVIPA(),getIndexSituation());
            erfassungGKV.ShowDialog();
            fillGUI();
        }

        private void infoGesamtbeitrag_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoEinkommenKVPVBeitrag", "Beitrag pro Monat", "Info");
        }
       
    }
}
