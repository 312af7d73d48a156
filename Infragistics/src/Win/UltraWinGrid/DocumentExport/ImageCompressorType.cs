namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    /// <summary>
	/// Specifies the image compression type of the output document.
	/// </summary>
	public enum ImageCompressorType
	{
        #region Constants
        /// <summary>
		/// The <see cref="Infragistics.Documents.Report.Document.FlateCompressor"/> Type instance.
		/// </summary>
		Flate ,
		/// <summary>
		/// The <see cref="Infragistics.Documents.Report.Document.JpegCompressor"/> Type instance.
		/// </summary>
		JPEG,

		#endregion // Constants
	}
}
