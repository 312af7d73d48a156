namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    /// <summary>
    /// Specifies how the content of the grid is auto-sized in the exported document.
    /// </summary>
    public enum AutoSize
    {
        /// <summary>
        /// None of the grid's content is auto-sized.
        /// </summary>
        None = 0,

        /// <summary>
        /// The columns of the grid are sized to their content.
        /// </summary>
        SizeColumnsToContent = 1,

        /// <summary>
        /// The rows of the grid are sized to their content.
        /// </summary>
        SizeRowsToContent = 2,

        /// <summary>
        /// Both columns and rows of the grid are sized to their content.
        /// </summary>
        SizeColumnsAndRowsToContent = 3,
    }
}
