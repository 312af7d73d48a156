namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// How capital is turned into a pension.
    /// </summary>
    public enum KapitalVerrentungsArt
    {
        KOMBINATION = 0,
        KONSTANTE_RENTE = 1,
        KapitalerhaltungSofort_LAK = 2,
        MIT_KAPITALVERZEHR = 3,
        OHNE_KAPITALVERZEHR = 4
    }
}
