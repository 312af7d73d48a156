namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Direction of the customer data transfer in KundenImExport and CopyProgress.
    /// </summary>
    public enum KundenImExportType
    {
        IMPORT = 0,
        EXPORT = 1,

        // Further names for the values above, as the callers use them.
        Import = IMPORT,
        KUNDENDATENIMPORT = IMPORT,
        Export = EXPORT,
        KUNDENDATENEXPORT = EXPORT
    }
}
