/*
 * Shows a health/care insurance recommendation for one person: the current situation and up to two
 * proposals side by side, plus a chart. The person is given through setData, which stores the key
 * and calls fillGUI; every later read and write goes through the scenario's person data for that
 * key. fillGUI copies the stored choices into the radio buttons, shows or hides the proposal
 * columns and the children panel, and feeds the chart. The radio button handlers write the user's
 * choices back into the same person data.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;
using Common_Base.Application;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Charting;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Tool_UI.KVNR.CustomControls.Empfehlung {
    public partial class EmpfehlungKVNR : UIBasisControl {

        public EmpfehlungKVNR() {
            InitializeComponent();
            // Without an application context the scenario is not loaded, so szenario stays null.
            if (AppContextProvider.getApplicationContext() == null) return;
            customInitialization();
        }

        private void customInitialization() {
            szenario = (KVNRSzenario)Kunde.getSzenario();
        }

        private KVNRSzenario szenario;
        private VIPA vipa;

        /// <summary>
        /// The key must be set before fillGUI runs, because every lookup in fillGUI uses it.
        /// </summary>
        public void setData(VIPA vipa1) {
            vipa = vipa1;
            fillGUI();
        }

        public override void fillGUI() {

            // Setting Checked to a new value raises CheckedChanged on the children button, whose
            // handler stores the same choice and calls fillGUI again. On that second pass the
            // values already match, so no further event fires.
            if (szenario.getPersonendatenKVNR(vipa).getKinderauswahl() == Kinderauswahl.MIT_KINDER)
            {
                rdbSituationOhneKinder.Checked = false;
                rdbSituationMitKinder.Checked = true;
            }
            else
            {
                rdbSituationOhneKinder.Checked = true;
                rdbSituationMitKinder.Checked = false;
                
            }

            

            // An AuswahlSituation that matches none of these cases leaves all three buttons as
            // they were.
            switch (szenario.getPersonendatenKVNR(vipa).getAuswahlSituation())
            {
                
                case AuswahlSituation.AKTUELLE: rdbAktuell.Checked = true;
                         rdbVorschlag1.Checked = false;
                         rdbVorschlag2.Checked = false;
                    break;

                case AuswahlSituation.VORSCHLAG1: rdbAktuell.Checked = false;
                         rdbVorschlag1.Checked = true;
                         rdbVorschlag2.Checked = false;
                    break;

                case AuswahlSituation.VORSCHLAG2: rdbAktuell.Checked = false;
                         rdbVorschlag1.Checked = false;
                         rdbVorschlag2.Checked = true;
                    break;

            }


            // The second argument picks the column: 0 for the current situation, 1 and 2 for the
            // proposals.
            vorschlagAktuell.setData(vipa, 0);
            // KEIN_VORSCHLAG hides both proposal columns, VORSCHLAG_1 shows only the first, and
            // VORSCHLAG_2 shows both. A hidden proposal receives no data.
            switch (szenario.getPersonendatenKVNR(vipa).getVorschlag())
            {
                case Vorschlag.KEIN_VORSCHLAG: 
                                       rdbVorschlag1.Visible = false;
                                       vorschlag1.Visible = false;
                                       rdbVorschlag2.Visible = false;
                                       vorschlag2.Visible = false;
                                       break;
                case Vorschlag.VORSCHLAG_1:
                                       rdbVorschlag1.Visible = true;
                                       vorschlag1.Visible = true;
                                       vorschlag1.setData(vipa, 1);
                                       rdbVorschlag2.Visible = false;
                                       vorschlag2.Visible = false;
                                       break;

                case Vorschlag.VORSCHLAG_2:
                                       rdbVorschlag1.Visible = true;
                                       vorschlag1.Visible = true;
                                       vorschlag1.setData(vipa, 1);
                                       rdbVorschlag2.Visible = true;
                                       vorschlag2.Visible = true;
                                       vorschlag2.setData(vipa, 2);
                                       break;
            
            }



            IListJN<KVNRDaten> daten = szenario.getPersonendatenKVNR(vipa).getKVNRDaten();

           

            bool showStundenauswahl = false;
            // The loop starts at index 1, so the first entry is never checked. Example: with three
            // entries where only entry 0 has child contributions, the children panel stays hidden.
            for (int i = 1; i < daten.size(); i++)
            {
                KVNRDaten d = daten.get(i);
                if (d.getBeitragPrivateKVKinder() != 0 ||d.getBeitragPrivatePVKinder() != 0 || d.getBeitragPrivateZusatzversicherungKinder()!= 0){
                    showStundenauswahl = true;
                    break;
                }
                     
                
            }

            // The children choice is offered only when some later entry has a non-zero private KV,
            // PV or supplementary contribution for children.
            pnlAuswahlKinder.Visible = showStundenauswahl;

                // The container was set up for the KVNR bar chart, so the chart it returns is used
                // as IChartKVNR.
                IChartKVNR chart =  this.chartingContainer1.getChart<IChartKVNR>();
                chart.setData(szenario.getPersonendatenKVNR(vipa).getChartData());
        }


        private void rdbSituationMitKinder_CheckedChanged(object sender, EventArgs e)
        {
           

            if (rdbSituationMitKinder.Checked)
            {
                szenario.getPersonendatenKVNR(vipa).setKinderauswahl(Kinderauswahl.MIT_KINDER);
            }
            else
            {
                
                szenario.getPersonendatenKVNR(vipa).setKinderauswahl(Kinderauswahl.OHNE_KINDER);
            }

            // Refills the whole control so that the panel, the proposals and the chart reflect the
            // new children choice.
            this.fillGUI();

           
         
        }

        /// <summary>
        /// Both info buttons are wired to this handler and open the same info box.
        /// </summary>
        private void infoKinder_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEmpfehlungSituationKinder", "Auswahl Kinder", "Info");
        }

        /// <summary>
        /// Runs on both checking and unchecking, and stores AKTUELLE either way; the two handlers
        /// below behave the same way for their proposals.
        /// </summary>
        private void rdbAktuell_CheckedChanged(object sender, EventArgs e)
        {
            szenario.getPersonendatenKVNR(vipa).setAuswahlSituation(AuswahlSituation.AKTUELLE);
        }

        private void rdbVorschlag1_CheckedChanged(object sender, EventArgs e)
        {
            szenario.getPersonendatenKVNR(vipa).setAuswahlSituation(AuswahlSituation.VORSCHLAG1);
        }

        private void rdbVorschlag2_CheckedChanged(object sender, EventArgs e)
        {
            szenario.getPersonendatenKVNR(vipa).setAuswahlSituation(AuswahlSituation.VORSCHLAG2);
        }
    }
}
