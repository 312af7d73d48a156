namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
	/// <summary>
	/// Used to define the header types.
	/// </summary>
	public enum HeaderTypes
	{
		#region Constants

		/// <summary>
		/// The band header.
		/// </summary>
		BandHeader,
		/// <summary>
		/// The group header.
		/// </summary>
		GroupHeader,
		/// <summary>
		/// The column header.
		/// </summary>
		ColumnHeader,

		#endregion // Constants
	}
}
