/*
 * Maps an Eignung rating to a chart colour from the visual style, which is fetched again from
 * ConfigManager on each call.
 */
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using EvraRia.Drawing;

namespace Common_Base.VisualStyle.Util {
    public class EignungUtil {
        public static ColorJN getColor(Eignung eignung) {
            // Each case reads the colour at call time, so later changes to the visual style reach
            // later calls.
            switch (eignung) {
                case Eignung.STARK_GEEIGNET:
                    return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
                case Eignung.GEEIGNET:
                    return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
                case Eignung.NICHT_GEEIGNET:
                    return ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();
                // Every other Eignung value falls back to the WuZ grey chart colour.
                default:
                    return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();
            }
        }
    }
}
