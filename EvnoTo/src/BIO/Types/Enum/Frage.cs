/*
 * Question identifiers numbered implicitly from Gefahren at 0 to BuWarscheinlichkeit at 17; adding
 * a member anywhere but at the end renumbers the members after it.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum Frage
    {
        Gefahren,
        KrankenVers,
        WeiterePersonen,
        Eigentuemer,
        ZinsTilgung,
        Ruecklagen,
        Lebensstandart,
        Leistungsspektrum,
        Angst,
        BerufKuerzer,
        Krankengeld,
        Berufsunfaehig,
        Pflegebeduerftig,
        Beschwerden,
        NichtRaucher,
        Vermoegenswert,
        VersicherungsArt,
        BuWarscheinlichkeit
    }
}
