namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Explicit values make the numeric codes stable if members are reordered or added.
    /// </summary>
    public enum Programmkennung
    {
        STANDARD = 0,
        IVPRETAIL = 1,
        WRRMASTER = 2,
        AVPBBV = 3,
        AVPCLE = 4,
        BEFLEX = 5,
        KVCONSAL = 6,
        BKV = 7,
        FPRNL = 8
    }
}
