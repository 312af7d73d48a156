namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Selection of personal or property insurance contracts.
    /// </summary>
    public enum AuswahlPersonenSachVers
    {
        PERSONENVERSICHERUNG = 0,
        PerserSachVersSonstigeVers = 1,
        PersonenSachVersAggregat = 2,
        SACHVERSICHERUNG = 3
    }
}
