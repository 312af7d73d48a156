/*
 * Biometric risk types; KRANKENTAGEGELD is fixed at 5, so no member has value 4 and the last two
 * are 6 and 7.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum BioRisiko
    {
        TODESFALL,
        PFLEGEFALL,
        VERLUSTVONGRUNDFAEHIGKEITEN,
        SCHWEREKRANKHEITEN,
        KRANKENTAGEGELD = 5,
        BERUFSERWERBSUNFAEHIGKEIT,
        UNFALL
    }
}
