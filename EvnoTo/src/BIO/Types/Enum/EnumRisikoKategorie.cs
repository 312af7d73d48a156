/*
 * Risk categories whose order differs from BioRisiko, e.g. SCHWEREKRANKHEITEN is 0 here but 3
 * there.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumRisikoKategorie
    {
        SCHWEREKRANKHEITEN,

        UNFALL,

        VERLUSTVONGRUNDFAEHIGKEITEN,

        BERUFSUNFAEHIGKEIT,

        PFLEGEFALL,

        KRANKENTAGEGELD,

        RLS,

        ERWERBSUNFAEHIGKEIT
    }
}
