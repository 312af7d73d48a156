namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    /// <summary>
    /// Groups of criteria used to classify a customer; each group has its members in EnumKriterium.
    /// </summary>
    public enum EnumKriterieneinteilung
    {
        FamiliaereSituation,
        Einkommen,
        Wohneigentum,
        Verdienstsituation,
        Vermoegenssituation,
        GefaehrlicheHobbys,
        BeruflichesRisiko,
        SelbststaendigFreiberufler,
        Raucher,

        // Further names for the values above, as the callers use them.
        GefaehrlicheHobbies = GefaehrlicheHobbys
    }
}
