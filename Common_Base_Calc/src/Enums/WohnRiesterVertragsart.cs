/*
 * Lists the kinds of home-ownership contract, numbered 0 to 3. ClausVertrag, which is 3, has no
 * alias. The names given below only add spellings for values 0, 1 and 2.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum WohnRiesterVertragsart
    {
        BAUSPARVERTRAG_MITRIESTER = 0,
        BAUSPARVERTRAG_OHNERIESTER = 1,
        RIESTERRENTENVERTRAG = 2,
        ClausVertrag = 3,

        // Further names for the values above, as the callers and saved files use them.
        BAUSPARVERTRAG_WOHNRIESTER = BAUSPARVERTRAG_MITRIESTER,
        BausparVertrag = BAUSPARVERTRAG_MITRIESTER,
        Bauspar_mit_Riester = BAUSPARVERTRAG_MITRIESTER,
        MIT_WOHNRIESTER = BAUSPARVERTRAG_MITRIESTER,
        MitRiesterBausparvertrag = BAUSPARVERTRAG_MITRIESTER,
        Mit_Riester_Mit_Bausparvertrag = BAUSPARVERTRAG_MITRIESTER,
        Bauspar_ohne_Riester = BAUSPARVERTRAG_OHNERIESTER,
        OHNE_WOHNRIESTER = BAUSPARVERTRAG_OHNERIESTER,
        OHNE_WOHN_RIESTER = BAUSPARVERTRAG_OHNERIESTER,
        OhneRiester = BAUSPARVERTRAG_OHNERIESTER,
        Ohne_Riester = BAUSPARVERTRAG_OHNERIESTER,
        Mit_Riester_Mit_Entnahme = RIESTERRENTENVERTRAG,
        RIESTERRENTEN_WOHNRIESTER = RIESTERRENTENVERTRAG,
        RIESTER_RENTEN_VERTRAG = RIESTERRENTENVERTRAG,
        RiesterRentenVertrag = RIESTERRENTENVERTRAG
    }
}
