/*
 * Hosts the health insurance situation controls for one person. setData records the VIPA, reads
 * the customer's scenario as a KVNRSzenario and then calls fillGUI. Once a scenario is present,
 * fillGUI hands the VIPA and index 0 to the first situation control.
 */
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Basisklassen.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    public partial class ErfassungKV : UIBasisControl
    {
        private const int ANZAHL_SITUATIONEN = 3;

        private VIPA vipa = VIPA.Keine;

        private KVNRSzenario szenario;

        /// <summary>
        /// Holds up to ANZAHL_SITUATIONEN controls; the constructor assigns only slot 0.
        /// </summary>
        readonly SituationKV[] situationKV = new SituationKV[ANZAHL_SITUATIONEN];

        public ErfassungKV()
        {
            //Initialisierung der Controls
            InitializeComponent();
                        
            if (AppContextProvider.getApplicationContext() == null) return;
            // Links slot 0 to the designer-created situationKV1. This is skipped when no
            // application context exists.
            situationKV[0] = this.situationKV1;
        }

        /// <summary>
        /// Laden der Daten in die einzelnen Situationen
        /// </summary>
        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            szenario = (KVNRSzenario)Kunde.getSzenario();
            fillGUI();            
        }

        /// <summary>
        /// Data in UI Setzen
        /// </summary>
        public override void fillGUI()
        {
            // Before setData has run, szenario is null and nothing is loaded.
            if (szenario != null)
            {
                situationKV[0].setData(vipa, 0);
            }
        }

    }
}
