/*
 * Maps a Situation to an index: AktuelleSituationMitVorauszahlung gives 1, FolgejahreOhneKV gives
 * 2, and every other value gives 0.
 */
namespace Tool_Core.WELDEBEX.Model.SzenarioDaten

{
    public class SituationUtil

    {



        public static int determineSituationIndex(Situation situation)

        {

            switch (situation)

            {

                case Situation.AktuelleSituationMitVorauszahlung:

                    return 1;

                case Situation.FolgejahreOhneKV:

                    return 2;

                default:

                    {

                        return 0;

                    }               

            }

        }



    }

}
