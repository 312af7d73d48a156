/*
 * Item contract for selection charts: name, short name, net return and efficiency are read-only,
 * while Eignung can also be set.
 */
using Common_Base_Calc.Types.Enums;

namespace Common_Base.Types.Charting.Interfaces {
    public interface IChartNettoRenditeAuswahlItem {
        decimal getNettorendite();

        string getName();

        string getProduktShortName();

        Eignung getEignung();

        void setEignung(Eignung value);

        decimal getWirkungsgrad();
    }
}
