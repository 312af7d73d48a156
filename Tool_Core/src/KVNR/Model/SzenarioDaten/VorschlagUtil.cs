/*
 * Maps a Vorschlag to an integer index: ONE becomes 1, TWO becomes 2, and every other value
 * becomes 0.
 */
using Tool_Core.KVNR.Types.Enums;

namespace Tool_Core.KVNR.Model.SzenarioDaten
{
    public class VorschlagUtil
    {

        public static int determineVorschlagIndex(Vorschlag vorschlag)
        {
            switch (vorschlag)
            {
                case Vorschlag.ONE:
                    return 1;
                case Vorschlag.TWO:
                    return 2;
                // Any unlisted value gives 0.
                default:
                    return 0;
            }
        }

    }
}
