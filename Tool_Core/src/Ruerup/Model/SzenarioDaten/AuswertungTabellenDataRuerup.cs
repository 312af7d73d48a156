/*
 * Evaluation-table data for the Ruerup tool that, on construction, marks the
 * BASISRENTE_ANSPARPHASE and BASISRENTE_LEISTUNGSPHASE product entries as selected.
 */
using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.Ruerup.Model.SzenarioDaten
{
    public class AuswertungTabellenDataRuerup : AuswertungTabellenData
    {

        public AuswertungTabellenDataRuerup()
            : base()
        {
            this.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(true);
            this.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(true);
        }

    }
}
