/*
 * Chart contract whose data arrives as a single System.Data.DataTable argument.
 */
using System.Data;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAusfinanzierung {
        void setData(DataTable dataTable);
    }
}
