/*
 * Fills a 3D pie chart from a caller-supplied list of slice entries. Each entry becomes one row of
 * label and decimal value, in the list's order, and the table is then bound; styling comes
 * entirely from PieChart3D.
 */
using System.ComponentModel;
using Common_Base.Charting.PieChart3D;
using Common_Base.Charting.Interfaces;
using Common_Base.Types.Charting;
using EvraRia.Collection.Interfaces;
using System.Data;

namespace Common_Base.Charting.PieChart3D
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für PieChart3DDetailInfo.
	/// </summary>
	[ToolboxItem(true)]
    public class PieChart3DDetailInfo : PieChart3D, IChartChartDetailInfo
    {
        /// <summary>
        /// An empty list binds a table with no rows, so no slices are drawn.
        /// </summary>
        public void setData(string chartCaption, IListJN<ZusatzInfoPieChartData> piechartdata)
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Value", typeof(decimal));


            foreach (ZusatzInfoPieChartData obj in piechartdata)
            {
                // getSliceValue must yield something the decimal column can hold, or adding the
                // row throws.
                dt.Rows.Add(new object[] { obj.getPieSlice(), obj.getSliceValue() });
            }

            DataSource = dt;
			this.DataBind();
		}
    }
}
