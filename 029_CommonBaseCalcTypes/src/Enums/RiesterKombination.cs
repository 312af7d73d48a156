namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Combines marital status with the subsidy status of one or both persons.
    /// </summary>
    public enum RiesterKombination
    {
        LedigUnmittelbar = 0,
        VerheiratetBeideUmittelbar = 1,
        VerheiratetUnmittelbarMittelbar = 2,
        LedigNicht = 3,
        VerheiratetBeideNicht = 4
    }
}
