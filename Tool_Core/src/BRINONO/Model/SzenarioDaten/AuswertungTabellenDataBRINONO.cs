using Common_Core.Model.SzenarioDaten;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using System.Xml.Serialization;
using Common_Core.Basisklassen;

namespace Tool_Core.BRINONO.Model.SzenarioDaten
{
    /// <summary>
    /// Analysis table data for BRINONO, with net retirement provision and pension gap preselected.
    /// </summary>
    public class AuswertungTabellenDataBRINONO : AuswertungTabellenData
    {
        public AuswertungTabellenDataBRINONO()
            : base()
        {
            // These keys must match entries created by the base constructor. Otherwise the call
            // fails on a missing entry.
            this.getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER").setSelected(true);
            this.getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER").setSelected(true);
        }
    }
}
