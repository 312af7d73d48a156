/*
 * Shows the tariff name and the monthly total premium of a private insurance situation. The tariff
 * name is written back into the situation data once the text box validates. The "Erfassen" button
 * opens the ErfassungPKV dialog modally and refreshes the display when it closes. setData must be
 * called before fillGUI, because fillGUI reads the data entry and the output service that setData
 * stores.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_UI.WELDEBEX.ApplicationFrames.Einkommen;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    public partial class SituationPKV : UIBasisControl
    {
        #region Variablen

        /// <summary>
        /// Supplies the PKV results from which the displayed premium is taken.
        /// </summary>
        private Tool_Core.KVNR.Service.Output.IOutputKVNRService outputKvnrService;
        private KVNRDaten kvnrDaten;
        private Common_Base_Calc.Types.Enums.VIPA vipa;
        /// <summary>
        /// Passed on to the capture dialog so it edits the same situation.
        /// </summary>
        private int indexSituation;

        #endregion

        #region Konstruktoren

        public SituationPKV()
        {
            InitializeComponent();

           
            if (AppContextProvider.getApplicationContext() == null)
                return;
        }

        #endregion

        #region Methoden
        ///<summary>DataBInding und Initialisierung der Controls</summary>
        ///<param name="kvnrDaten1">KVNRDaten der Situation</param>
        ///<param name="indexSituation1">Index der VersicherungsSituation in PersonenDatenKVNR.VersicherungsSituationen</param>
        public void setData(KVNRDaten kvnrDaten1, Common_Base_Calc.Types.Enums.VIPA vipa1, Tool_Core.KVNR.Service.Output.IOutputKVNRService outputKvnrService1, int indexSituation1)
        {
            this.kvnrDaten = kvnrDaten1;
            this.vipa = vipa1;
            this.outputKvnrService = outputKvnrService1;

            //Index der Situation merken
            this.indexSituation = indexSituation1;


            // Fills the controls only after all four fields are set.
            this.fillGUI();
        }

        /// <summary>
        /// The monthly premium is the annual total including children divided by 12; for example,
        /// 4800 gives 400.
        /// </summary>
        public override void fillGUI()
        {
            //Tarifbezeichnung
            this.txtTarifbezeichnung.Value = this.kvnrDaten.getTarifbezeichnung();

            //Gesamtbeitrag
            this.naGesamtbeitrag.Value = this.outputKvnrService.getPKV().getGesamtbeitrag_MitKinder() / 12;
        }

        #endregion


        #region Ereignisse

        private void txtTarifbezeichnung_Validated(object sender, EventArgs e)
        {
            // Runs after validation, so the model changes when focus leaves the box rather than on
            // every keystroke.
            this.kvnrDaten.setTarifbezeichnung(this.txtTarifbezeichnung.Text);
        }

        private void calcGesamtbeitrag_Click(object sender, EventArgs e)
        {
            //Aufruf Erfassungs-Dialog PKV
            new ErfassungPKV(this.kvnrDaten, this.vipa, this.indexSituation).ShowDialog();
            // ShowDialog blocks until the dialog closes, so this refresh reads the values captured
            // there.
            this.fillGUI();
        }
        private void infoGesamtbeitrag_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoEinkommenKVPVBeitrag", "Beitrag pro Monat", "Info");
        }

        #endregion

     

    }
}
