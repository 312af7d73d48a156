using EvraRia.Util;
using SyraNor.Quotes.QuariNia.Constants;
using SyraNor.Quotes.QuariNia.SharedFunctionality;

namespace EvnoTo.Util
{
    /// <summary>
    /// Term of a quote in whole years, as the quote inputs read their age or term.
    /// </summary>
    public static class AgeCalculations
    {
        /// <summary>
        /// With the duration code EndAge (0) ageOrTerm is the age at maturity and the term runs from
        /// the age at the policy start (65 at age 40 gives 25); otherwise ageOrTerm is the term.
        /// </summary>
        public static int GetTerm(int durationCode, int ageOrTerm, DateTimeJN geburtsdatum, DateTimeJN versicherungsbeginn)
        {
            if (durationCode != (int)Duration_Types.EndAge)
            {
                return ageOrTerm;
            }
            return ageOrTerm - modSharedFunctionality.GetAgeAtCommencement(geburtsdatum.getDateTime(), versicherungsbeginn.getDateTime());
        }
    }
}
