using Common_Core.Model.SzenarioDaten;
using Tool_Core.FPR.Model.SzenarioDaten;
namespace Tool_UI.FPR.Auswertung
{
    public class AuswertungTabellenFPR : Tool_UI.RRP.Auswertung.AuswertungTabellen
    {

        protected override VersorgungsWegBasisrente getVersorgungsWegBasisrente()
        {
            var fprSzenario = ((FPRSzenario)Kunde.getSzenario());
            return fprSzenario.getVersorgungsWegBasisrente();
        }


        protected override VersorgungswegKlassischeRente getVersorgungswegKlassischeRente()
        {
            return null;
        }

    }
}
