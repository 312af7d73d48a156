namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
	/// <summary>
	/// Specifies the required output file format.
	/// </summary>
    public enum GridExportFileFormat
    {
        #region Constants

        /// <summary>
		/// PDF format (.pdf)
		/// </summary>
		PDF,
        /// <summary>
		/// XPS format (.xps)
		/// </summary>
		XPS,

		#endregion // Constants
	}
}
