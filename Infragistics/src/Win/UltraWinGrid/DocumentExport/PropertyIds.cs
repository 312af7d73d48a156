namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
	/// <summary>
	/// Enum containing Id's for various settings.
	/// </summary>
	public enum PropertyIds
	{
        /// <summary>
        /// <see cref="UltraGridExporter.AutoSize"/>
        /// </summary>
        AutoSize = 1,
		/// <summary>
		/// <see cref="UltraGridExporter.FileBuffer"/>
		/// </summary>
		FileBuffer,
		/// <summary>
		/// <see cref="UltraGridExporter.ImageCompressorType"/>
		/// </summary>
		ImageCompressorType,
		/// <summary>
		/// <see cref="UltraGridExporter.ImageTransparentMapColor"/>
		/// </summary>
		ImageTransparentMapColor,
		/// <summary>
		/// <see cref="UltraGridExporter.Margins"/>
		/// </summary>
		Margins,
		/// <summary>
		/// <see cref="UltraGridExporter.TargetPaperOrientation"/>
		/// </summary>
		TargetPaperOrientation,
		/// <summary>
		/// <see cref="UltraGridExporter.TargetPaperSize"/>
		/// </summary>
		TargetPaperSize,
		/// <summary>
		/// <see cref="UltraGridExporter.UseFileBuffer"/>
		/// </summary>
		UseFileBuffer
	}
}
