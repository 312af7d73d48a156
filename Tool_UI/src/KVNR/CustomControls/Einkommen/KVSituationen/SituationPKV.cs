/*
 * Shows one private health insurance situation: setData stores the scenario data, enumeration
 * value, output service and situation index, then calls fillGUI to fill the read-only monthly
 * fields. Only the tariff name is editable, and it is written back to the data. The calculator
 * button opens an entry dialog with the stored values, so setData must run before any button
 * click.
 */
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_UI.KVNR.ApplicationFrames.Einkommen;

namespace Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen
{
    public partial class SituationPKV : UIBasisControl
    {
        private IOutputKVNRService outputKvnrService;
        private KVNRDaten kvnrDaten;
        private Common_Base_Calc.Types.Enums.VIPA vipa;
        private int indexSituation;

        public SituationPKV()
        {
            this.InitializeComponent();
            Common_Base.Application.AppContextProvider.getApplicationContext();
        }

        public void setData(KVNRDaten kvnrDaten1, Common_Base_Calc.Types.Enums.VIPA vipa1, IOutputKVNRService outputKvnrService1, int indexSituation1)
        {
            this.kvnrDaten = kvnrDaten1;
            this.vipa = vipa1;
            this.outputKvnrService = outputKvnrService1;
            this.indexSituation = indexSituation1;
            this.fillGUI();
        }

        public override void fillGUI()
        {
            txtTarifbezeichnung.Value = kvnrDaten.getTarifbezeichnung();

            // Yearly totals are divided by 12 for monthly display, e.g. 2400 becomes 200.
            naBeitragKV.Value = outputKvnrService.getPKV().getGesamtBeitrag_KV() / 12;
            naBeitragPV.Value = outputKvnrService.getPKV().getGesamtBeitrag_PV() / 12;
            naBeitragTagegelder.Value = this.kvnrDaten.getBeitragTagegelder() / 12;

            naGesamtbeitrag.Value = outputKvnrService.getPKV().getGesamtbeitrag_MitKinder() / 12;
        }

        private void txtTarifbezeichnung_Validated(object sender, System.EventArgs e)
        {
            // Validated runs when focus leaves the editor, so typed text reaches the data only
            // then.
            kvnrDaten.setTarifbezeichnung(txtTarifbezeichnung.Text);
        }

        private void calcGesamtbeitrag_Click(object sender, System.EventArgs e)
        {
            ErfassungPKV erfassungPkv = new ErfassungPKV(kvnrDaten, vipa, indexSituation);
            erfassungPkv.ShowDialog();
            // Refills after the modal dialog closes so edits made there appear here.
            fillGUI();
        }

        private void infoGesamtbeitrag_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoEinkommenKVPVBeitrag", "Beitrag pro Monat", "Info");
        }
    }
}
