namespace Tool_Core.BAVGR2.Types
{
    /// <summary>
    /// Report kinds for company pension calculations.
    /// </summary>
    public enum ReportArtBAVGR2
    {
        GEHALT,
        SCHNELL,
        AGSICHT,

        // Further names for the values above, as the screens and reports (Tool_UI, DrateMex, Tool_Print) use them.
        VOLLSTAENDIGE_DOKUMENTATION = GEHALT,
        SICHT_AN = GEHALT,
        AetnaRI = GEHALT,
        Undef = GEHALT,
        ALTERNATIVE_1 = SCHNELL,
        AetnaRI_Schnell = SCHNELL,
        ALTERNATIVE_2 = AGSICHT
    }
}
