namespace Common_UI.Mainframe
{
    /// <summary>
    /// The advisor documents the main window shows: Erstinformationen or the waiver of advice.
    /// </summary>
    public enum Dokumententyp
    {
        ERSTINFORMATION_TYP,
        BERATUNGSVERZICHT_TYP
    }
}
