namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Age bands of the care statistics.
    /// </summary>
    public enum AlterVonBis
    {
        AB80 = 0,
        ALTER0bis14 = 1,
        ALTER15BIS44 = 2,
        ALTER45BIS49 = 3,
        ALTER50BIS54 = 4,
        ALTER55BIS64 = 5,
        ALTER65BIS79 = 6
    }
}
