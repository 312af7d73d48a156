namespace Tool_Core.BAVGR2.Types
{
    /// <summary>
    /// Report kinds for company pension calculations.
    /// </summary>
    public enum ReportArtBAVGR2
    {
        GEHALT,
        SCHNELL,
        AGSICHT
    }
}
