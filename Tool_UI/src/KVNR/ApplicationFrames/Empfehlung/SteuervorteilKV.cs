/*
 * Shows a read-only dialog that breaks down the yearly health and care insurance contribution into
 * its non-deductible and deductible parts, with the marginal tax rate and the resulting tax
 * benefit per year and month. The constructor fills every field once; afterwards the form only
 * opens a detail dialog or closes.
 */
using System;
using System.Windows.Forms;
using Common_Core.Zusatzinfos;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win;
using Tool_Core.KVNR.Service.Output;
using Common_Base.Application;
using Infragistics.Win.UltraWinGrid;

namespace Tool_UI.KVNR.ApplicationFrames.Empfehlung
{
    public partial class SteuervorteilKV : UIDetailmasken
    {
         #region Konstruktor

        public SteuervorteilKV(IOutputKVNRService outputKvnrService, decimal grenzsteuersatz)
        {
            this.InitializeComponent();

            // Without an application context the constructor stops after building the controls, so
            // the service is never queried and all fields stay empty.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            this.naGesamtbeitragKVPV.Value = outputKvnrService.getGKV().getGesamtbeitrag_OhneArbeitgeber();
            this.naNichtAbzugsfaehigeKV.Value = outputKvnrService.getNichtAbzugsfaehigeKV();
            this.naAbzugsfaehigerKVPVBeitrag.Value = outputKvnrService.getAbzugsfaehigerKVPVBeitrag();
            // The rate comes from the caller, not from the service; its percentage field caps at
            // 100.
            this.naGrenzsteuersatz.Value = grenzsteuersatz;
            this.naSteuervorteilproJahr.Value = outputKvnrService.getSteuervorteil();
            // The monthly figure is the yearly benefit divided by 12, so 1,200 gives 100.
            this.naSteuervorteilproMonat.Value = outputKvnrService.getSteuervorteil() / 12;
        }

        #endregion

        #region Controlmethoden

        private void infoAbzugsfaehigerKVPVBeitrag_Click(object sender, EventArgs e)
        {
            DatenDetailInfoBeitragssaetzeGKV daten = new DatenDetailInfoBeitragssaetzeGKV();
            new InfoEntwicklungGKV(daten.getListGKVValues()).ShowDialog();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion
    }
}
