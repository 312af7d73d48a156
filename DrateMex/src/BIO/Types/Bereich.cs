using EvnoTo.BIO.Types.Enum;

namespace DrateMex.BIO
{
    /// <summary>
    /// Positions of the risks in the scenario's rating lists (AbwuenscheLuecke), which follow the
    /// order of EnumRisikoKategorie.
    /// </summary>
    public static class Bereich
    {
        public const int SKV = (int)EnumRisikoKategorie.SCHWEREKRANKHEITEN;
        public const int UNFALL = (int)EnumRisikoKategorie.UNFALL;
        public const int GFV = (int)EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN;
        public const int BU = (int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT;
        public const int KTG = (int)EnumRisikoKategorie.KRANKENTAGEGELD;
        public const int RLS = (int)EnumRisikoKategorie.RLS;
        public const int EU = (int)EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT;
    }

    /// <summary>Positions of the care levels in the care rating lists.</summary>
    public static class PflegeBereich
    {
        public const int PFI = 0;
    }

    /// <summary>The same positions as enums, as the implementation screen casts them.</summary>
    public static class DBEnums
    {
        public enum En_SparteID
        {
            SKV = Bereich.SKV,
            BUK = Bereich.UNFALL,
            GFV = Bereich.GFV,
            BUS = Bereich.BU,
            KTG = Bereich.KTG,
            RLS = Bereich.RLS,
            EVR = Bereich.EU
        }

        public enum En_Pflegestufen
        {
            Stufe1PV = PflegeBereich.PFI
        }
    }
}
