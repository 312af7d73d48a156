namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Care level; the values equal the level numbers.
    /// </summary>
    public enum Pflegestufe
    {
        PflegestufeI = 1,
        PflegestufeII = 2,
        PflegestufeIII = 3,

        // Further names for the values above, as the callers and saved files use them.
        I = PflegestufeI,
        PS_I = PflegestufeI,
        STUFE1 = PflegestufeI,
        II = PflegestufeII,
        PS_II = PflegestufeII,
        STUFE2 = PflegestufeII,
        III = PflegestufeIII,
        PS_III = PflegestufeIII,
        STUFE3 = PflegestufeIII
    }
}
