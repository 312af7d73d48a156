/*
 * Declares the contract for a mortality table: one query that gives a life expectancy as a whole
 * number.
 */
namespace Common_Base_Calc.Types.Interfaces
{
    public interface ISterbetafel
    {
        /// <summary>
        /// The result is an int computed from sex, current age, retirement-start age and birth
        /// date. How these inputs are weighed is left to each implementation.
        /// </summary>
        int getLebenserwartung(Common_Base_Calc.Types.Enums.Geschlecht geschlecht,
            int alter, int rentenbeginnalter, EvraRia.Util.DateTimeJN geburtsdatum);
    }
}
