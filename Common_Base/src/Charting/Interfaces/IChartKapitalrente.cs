/*
 * Chart contract taking a DataTable plus three separate Eignung ratings in one setData call.
 */
using Common_Base_Calc.Types.Enums;
using System.Data;

namespace Common_Base.Charting.Interfaces {
    public interface IChartKapitalrente {
        void setData(DataTable dt, Eignung eignungGIR, Eignung eignungFKP, Eignung eignungPrivat);
    }
}
