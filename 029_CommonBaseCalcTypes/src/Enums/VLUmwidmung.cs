namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// OHNEUMWIDMUNG is 0, so it is the default value of this enum.
    /// </summary>
    public enum VLUmwidmung
    {
        OHNEUMWIDMUNG = 0,
        UMWIDMUNG1 = 1,
        UMWIDMUNG2 = 2
    }
}
