/*
 * Declares the same DataTable-only setData signature as IChartLebenseinkommen, as a separate type.
 */
using System.Data;

namespace Common_Base.Charting.Interfaces {
    public interface IChartLebenseinkommenVersion2 {
        void setData(DataTable dataTable);
    }
}
