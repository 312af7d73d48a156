/*
 * Read-only life-expectancy inputs: Geburtsdatum, Geschlecht, Rentenbeginn age, Berechnungsdatum
 * and a Sterbetafel. It also carries a fixed Lebenserwartung value next to the
 * isLebenserwartungDefaultStarr flag.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Lebenserwartung.Input
{
    /// <summary>
    /// Inputparameter Lebenserwartung
    /// </summary>
    public interface IInputLebenserwartung
    {

        DateTimeJN getGeburtsdatum();

        Geschlecht getGeschlecht();

        int getRentenbeginnAlter();

        DateTimeJN getBerechnungsdatum();

        bool isLebenserwartungDefaultStarr();

        ISterbetafel getSterbetafel();

        int getLebenserwartung();

    }
}
