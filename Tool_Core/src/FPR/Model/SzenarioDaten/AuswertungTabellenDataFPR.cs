using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.FPR.Model.SzenarioDaten
{
    public class AuswertungTabellenDataFPR : AuswertungTabellenData
    {

        /// <summary>
        /// In FPR the recommended basic-pension products start selected for both the saving and the
        /// payout phase.
        /// </summary>
        public AuswertungTabellenDataFPR()
        {

            // Besonderheit FPR - Empfohlene Produkte sind in Ansparphase und Leistungsphase SELEKTIERT 
            getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(true);
            getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(true);

        }

    }

}
