/*
 * Translates a Partsurrender value into the CommissionOptions member of the same name, so a
 * part-surrender choice can be passed where a commission option is expected.
 */
using SyraNor.Quotes.QuariNia.Enums;

namespace EvnoTo.Common
{
    public static class MapperParrtsurrenderCommissonOptionsVALBEREL
    {
        public static CommissionOptions Map(Partsurrender ps)
        {
            switch (ps)
            {
                case Partsurrender.DP:
                    return CommissionOptions.DP;

                case Partsurrender.DPLAP:
                    return CommissionOptions.DPLAP;

                case Partsurrender.HP:
                    return CommissionOptions.HP;

                case Partsurrender.KP:
                    return CommissionOptions.KP;

                case Partsurrender.LAP:
                    return CommissionOptions.LAP;

                case Partsurrender.LAP5:
                    return CommissionOptions.LAP5;

                case Partsurrender.VP:
                    return CommissionOptions.VP;

                case Partsurrender.VP78:
                    return CommissionOptions.VP78;

                // Any value not listed above falls back to VP rather than throwing, including an
                // integer cast to Partsurrender that matches no named member.
                default:
                    return CommissionOptions.VP;
            }
        }
    }
}
