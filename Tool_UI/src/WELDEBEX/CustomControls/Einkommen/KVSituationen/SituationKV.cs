/*
 * Edits one insurance situation of one person. A combo box offers the VersicherungsSituation
 * values, and the chosen value decides whether the GKV or the PKV sub-control is shown. The chosen
 * sub-control receives the situation data and the matching output service. setData must run first,
 * because it stores the person, the index and the data entry that fillGUI and the change handler
 * rely on. Choosing a new status writes it into that entry and redraws the control.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Types.Enums;
using Common_Base.Application;
using Common_Base.Enums;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    public partial class SituationKV : UIBasisControl
    {
        #region Variablen

        /// <summary>
        /// The KVNRDaten entry at indexSituation. The change handler writes the new status into it.
        /// </summary>
        private KVNRDaten kvnrDaten;
        private Common_Base_Calc.Types.Enums.VIPA vipa;
        /// <summary>
        /// Used as the position in the KVNRDaten list and also in the output-service list, so both
        /// are expected to line up.
        /// </summary>
        private int indexSituation;

        #endregion



        #region Konstruktoren

        public SituationKV()
        {
            InitializeComponent();

           
            // Without an application context the combo box gets no data source.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            //Datasource für die Comboboxen
            this.cbStatusKV.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(VersicherungsSituation));
           
            
        }

        #endregion

        #region Methoden

        ///<summary>DataBInding und Initialisierung der Controls</summary>
        ///<param name="vipa1">Person</param>
        ///<param name="indexSituation1">Index der VersicherungsSituation in PersonenDatenKVNR.VersicherungsSituationen</param>
        public void setData(Common_Base_Calc.Types.Enums.VIPA vipa1, int indexSituation1)
        {
            //Index der Situation merken
            this.indexSituation = indexSituation1;

            this.vipa = vipa1;
            // Casts the scenario to KVNRSzenario, which throws if the scenario is of another type.
            this.kvnrDaten = ((KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(vipa).getKVNRDaten().get(indexSituation);


            this.fillGUI();
        }

        public override void fillGUI()
        {
            // The person data is read again on every refresh, so the only-private flag and the
            // services reflect the current state.
            PersonenDatenKVNR personDaten = ((KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(vipa);

            IOutputKVNRService person = personDaten.getOutputKVNRServices()[indexSituation];

            //Versicherungssituation setzen, Auswahl sperren falls nur Privat
            this.cbStatusKV.Value = kvnrDaten.getVersicherungsSituation();
            // Status selection is disabled when the person has only private insurance.
            this.cbStatusKV.Enabled = !personDaten.isHasOnlyPrivat();

            //Je nach Versicherungssituation GKV oder PKV anzeigen
            switch (kvnrDaten.getVersicherungsSituation())
            {
                case VersicherungsSituation.GKV:
                    this.situationGKV1.Visible = true;  
                    this.situationPKV1.Visible = false;

                    this.situationGKV1.setData(kvnrDaten, vipa, person, indexSituation);

                    break;

                // For GPKV neither visibility nor data is changed, so whichever sub-control was
                // shown before stays as it was.
                case VersicherungsSituation.GPKV:
                    break;

                case VersicherungsSituation.PKV:

                    this.situationGKV1.Visible = false;
                    this.situationPKV1.Visible = true;

                    //Setzen der PKV-Controls
                    this.situationPKV1.setData(kvnrDaten, vipa, person, indexSituation);

                    break;
            }



        }
        #endregion


        #region Ereignisse

        ///<summary>ValueChanged Versicherungssituation</summary>
        private void cbStatusKV_SelectedValueChanged(object sender, EventArgs e)
        {
            // Ignores changes that arrive before setData has stored an entry, and ignores an empty
            // selection. The value is the enum key, because the combo's ValueMember is "Key".
            if (kvnrDaten != null && this.cbStatusKV.Value != null)
            {
                //Versicherungssituation lesen
                VersicherungsSituation vs = (VersicherungsSituation)this.cbStatusKV.Value;

                //Situation setzen
                this.kvnrDaten.setStatusVersicherungsSituation(vs);

                //Gui aktualisieren
                this.fillGUI();
            }
        }
        #endregion

    }
}
