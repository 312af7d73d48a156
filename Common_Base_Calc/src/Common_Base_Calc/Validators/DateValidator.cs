namespace Common_Base_Calc.Validators
{
    using Common_Base_Calc.Exceptions;

    public class DateValidator
    {
        private const int MIN_JAHR = 1900;
        private const int MAX_JAHR = 2200;

        /// <summary>
        /// A year the calculations can handle lies between 1900 and 2200; any other year throws
        /// InvalidInputException.
        /// </summary>
        public static bool isValidYear(int jahr)
        {
            if (jahr < MIN_JAHR || jahr > MAX_JAHR)
            {
                throw new InvalidInputException("Ungültiges Jahr: " + jahr);
            }
            return true;
        }
    }
}
