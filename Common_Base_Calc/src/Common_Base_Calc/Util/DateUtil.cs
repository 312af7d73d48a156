namespace Common_Base_Calc.Util
{
    using EvraRia.Util;

    public class DateUtil
    {
        /// <summary>
        /// Start of a contract taken out on the calculation date. Contracts start on the first of
        /// a month: the next month, or the month after when fewer than thresholdDaysNextMonth days
        /// are left until then. Without useVersicherungsbeginn the calculations run in whole years
        /// and the start is 1 January of the calculation year.
        /// </summary>
        public static DateTimeJN getVersicherungsbeginn(DateTimeJN berechnungsdatum, bool useVersicherungsbeginn, int thresholdDaysNextMonth)
        {
            if (!useVersicherungsbeginn)
            {
                return new DateTimeJN(berechnungsdatum.getYear(), 1, 1);
            }
            DateTimeJN beginn = new DateTimeJN(berechnungsdatum.getYear(), berechnungsdatum.getMonth(), 1).addMonths(1);
            int tageBisBeginn = (beginn.getDateTime().Date - berechnungsdatum.getDateTime().Date).Days;
            if (tageBisBeginn < thresholdDaysNextMonth)
            {
                beginn = beginn.addMonths(1);
            }
            return beginn;
        }

        /// <summary>
        /// Age in completed years on the given date; the birthday itself counts as completed.
        /// </summary>
        public static int determineAlterExakt(DateTimeJN datum, DateTimeJN geburtsdatum)
        {
            int alter = datum.getYear() - geburtsdatum.getYear();
            if (datum.getMonth() < geburtsdatum.getMonth()
                || (datum.getMonth() == geburtsdatum.getMonth() && datum.getDay() < geburtsdatum.getDay()))
            {
                alter--;
            }
            return alter;
        }
    }
}
