/*
 * Gives access to a provision path's total savings and subsidy, its calculation output and
 * product, a settable Rententyp and pension start year, and a yes/no flag.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Rententyp = Common_Base_Calc.Types.Enums.Rententyp;

namespace Common_Core.Basisklassen.Interfaces
{
	public interface IVorsorgeWegCore
    {
		decimal getSparleistungGesamt();
        decimal getFoerderungGesamt();
        void setRententyp(Rententyp value);
        Rententyp getRententyp();
        VersorgungswegeOutput getVersorgungsweg();
        void setRentenbeginnJahr(DateTimeJN value);
        DateTimeJN getRentenbeginnJahr();
        string getProdukt();
        bool isThesErtragJaNein();
    }
}
