/*
 * Returns a fixed factor per WELDEBEX tariff as a double. DALDERO_MAS and DALDERO_PRIMO_Z_PLUS
 * share 0.826, and any tariff not listed yields 0.0.
 */
namespace Tool_Core.WELDEBEX.Model.SzenarioDaten

{
    public class WELDEBEXTarifValues

    {

        public static double getValue(WELDEBEXTarif tarif)

        {

            switch (tarif)

            {

                case WELDEBEXTarif.DALDERO_KS:

                    return 0.9316;

                case WELDEBEXTarif.DALDERO_MAS:

                    return 0.826;

                case WELDEBEXTarif.DALDERO_NK:

                    return 0.7959;

                case WELDEBEXTarif.DALDERO_PRIMO_Z:

                    return 0.9136;

                case WELDEBEXTarif.DALDERO_PRIMO_Z_PLUS:

                    return 0.826;

                case WELDEBEXTarif.INDIVIDUEL:

                    return 0.8000;

                               

                default:

                    return 0.0;

            }

        }



    }

}
