namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Values 0 to 4 name the kind of statutory health and care insurance membership.
    /// </summary>
    public enum VersicherungsstatusGKVPV
    {
        FREIWILLIG = 0,
        PFLICHT = 1,
        KVDR = 2,
        KVDL = 3,
        FAMILIE = 4
    }
}
