/*
 * Evaluation-table data for the Riester tool that, on construction, marks the RIESTER_ANSPARPHASE
 * and RIESTER_LEISTUNGSPHASE product entries as selected.
 */
using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.Riester.Model.SzenarioDaten
{
    public class AuswertungTabellenDataRiester : AuswertungTabellenData
    {
        public AuswertungTabellenDataRiester()
        {
            this.getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").setSelected(true);
            this.getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").setSelected(true);
        }
    }
}
