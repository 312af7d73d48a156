using Common_Base.Application;
using Tool_Core.KVNR.Service.Output;

namespace Tool_UI.KVNR.ApplicationFrames.Empfehlung
{
    /// <summary>
    /// The tax advantage of a privately insured person: as SteuervorteilKV, with the person's own
    /// share of the private KV/PV contribution (total less the employer's subsidy).
    /// </summary>
    public class SteuervorteilPKV : SteuervorteilKV
    {
        public SteuervorteilPKV(IOutputKVNRService outputKvnrService, decimal grenzsteuersatz)
            : base(outputKvnrService, grenzsteuersatz)
        {
            this.lblTitel.Text = "Steuerersparnis private Krankenversicherung";
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            this.naGesamtbeitragKVPV.Value = outputKvnrService.getPKV().getGesamtbeitrag_MitKinder() - outputKvnrService.getPKV().getArbeitgeberanteil();
        }
    }
}
