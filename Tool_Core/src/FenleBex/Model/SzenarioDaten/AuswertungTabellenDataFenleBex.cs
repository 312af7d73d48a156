/*
 * Evaluation-table data whose constructor, after the base constructor has run, marks eight
 * recommended-product entries as selected: an ANSPARPHASE and a LEISTUNGSPHASE entry for each of
 * four products.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.FenleBex.Model.SzenarioDaten {
    public class AuswertungTabellenDataFenleBex :AuswertungTabellenData {
        public AuswertungTabellenDataFenleBex() {
            // Runs for every new instance; entries not named here keep whatever selection the base
            // class gave them.
            getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").setSelected(true);
        }
    }
}
