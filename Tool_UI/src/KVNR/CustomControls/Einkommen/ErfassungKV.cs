/*
 * Edits one person's KV/PV situations: one tab for the current situation plus up to two proposals,
 * each hosted by its own SituationKV. setData binds the person and the scenario, then fillGUI
 * shows one tab per entry in that person's KVNR data and hides the rest. Choosing a proposal count
 * in the combo stores it in the scenario and rebuilds the tabs.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Tool_Core.KVNR.Types.Enums;
using Tool_Core.KVNR.Model;
using Common_Core.Model.Kundendaten;
using Tool_Core.KVNR.Service.Output;
using Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen;
using Common_Core.UserConfig;
using Common_Base.Application;
using Tool_Core.KVNR.Model.SzenarioDaten;

namespace Tool_UI.KVNR.CustomControls.Einkommen
{    
    public partial class ErfassungKV : UIBasisControl
    {
        private const int ANZAHL_SITUATIONEN = 3;
        /// <summary>
        /// Index i matches tab key i.ToString(); fillGUI relies on this, so a person may have at
        /// most three KVNR entries.
        /// </summary>
        private readonly SituationKV[] situationKV = new SituationKV[ANZAHL_SITUATIONEN];
        private VIPA vipa;
        private KVNRSzenario szenario;

        public ErfassungKV()
        {
            InitializeComponent();

            // Without an application context the combo source and the array stay unset; szenario
            // is still null then, so fillGUI returns early.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            cbAnzahlVorschlaege.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Vorschlag));            
            situationKV[0] = situationKV1;
            situationKV[1] = situationKV2;
            situationKV[2] = situationKV3;      
        }

        public void setData(VIPA vipa)
        {
            this.vipa = vipa;

            this.ultraTabControl1.Tabs["0"].Text = "KV/PV aktuell - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            szenario = (KVNRSzenario)base.Kunde.getSzenario();
            fillGUI();
        }

        public override void fillGUI()
        {
            if (szenario == null)
                return;

            cbAnzahlVorschlaege.Value = szenario.getPersonendatenKVNR(vipa).getVorschlag();
            for (int i = 0; i < szenario.getPersonendatenKVNR(vipa).getKVNRDaten().size(); ++i)
            {
                this.ultraTabControl1.Tabs[i.ToString()].Visible = true;
                this.situationKV[i].setData(vipa, i);
            }
            // Hides the remaining tabs from the last one down: with two entries, i starts at 2, 2
            // > 1 hides tab 2, and 1 > 1 ends the loop.
            for (int i = ANZAHL_SITUATIONEN - 1; i > szenario.getPersonendatenKVNR(vipa).getKVNRDaten().size() - 1; --i)
            {
                this.ultraTabControl1.Tabs[i.ToString()].Visible = false;
            }
        }

        private void cbAnzahlVorschlaege_SelectedValueChanged(object sender, EventArgs e)
        {
            if (szenario != null && cbAnzahlVorschlaege.Value != null)
                szenario.getPersonendatenKVNR(vipa).setAnzahlVorschlaege((Vorschlag)cbAnzahlVorschlaege.Value);

            fillGUI();
        }
        
    }
}
