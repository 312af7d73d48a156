using EvnoTo.Model.Types.Enums;

namespace DrateMex.ASTCustom
{
    /// <summary>
    /// Product lines the recommendation offers beside those with an enum text; CL_FLEX is the
    /// flexible capital plan (FKP).
    /// </summary>
    public enum SzenarioProducts
    {
        CL_FLEX = Produktlinie.PRODUKTLINIE_AST_FKP
    }
}
