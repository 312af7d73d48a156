using System.Xml;
using EvraRia.Collection;
using System;
using System.Xml.Schema;
using System.Xml.Serialization;
using System.Globalization;

namespace EvraRia.Util {
    /// <summary>
    /// Mutable DateTime wrapper; the add methods return new instances and leave this one unchanged.
    /// </summary>
    public class DateTimeJN : IXmlSerializable {
        public DateTimeJN() {
            this.datetime = DateTime.MinValue;
        }

        public DateTimeJN(int year, int month, int day) {
            setValues(year, month, day);
        }

        public DateTimeJN(long ticks) {

            setValues(ticks);
        }

        public DateTimeJN(string value, string cultureInfo) {

            setValues(value, cultureInfo);
        }

        private DateTime datetime;

        public static bool isLeapYear(int year) {
            return DateTime.IsLeapYear(year);
        }

        public static int daysInMonth(int year, int month) {
            return DateTime.DaysInMonth(year, month);
        }

        /// <summary>
        /// Null arguments throw NullReferenceException.
        /// </summary>
        public static int compare(DateTimeJN dt1, DateTimeJN dt2) {
            return DateTime.Compare(dt1.datetime, dt2.datetime);
        }

        public static int compareDate(DateTimeJN dt1, DateTimeJN dt2) {
            return dt1.compareDate(dt2);
        }

        /// <summary>
        /// Returns a value of type <see cref="DateTimeJN"/> with the current date and time.
        /// </summary>
        public static DateTimeJN now() {
            DateTimeJN v = new DateTimeJN();
            v.datetime = DateTime.Now;
            return v;
        }

        /// <summary>
        /// Returns a value of type <see cref="DateTimeJN"/> with the current date (day resolution less).
        /// </summary>
        public static DateTimeJN today() {
            DateTimeJN v = new DateTimeJN();
            v.datetime = DateTime.Today;
            return v;
        }

        /// <summary>
        /// Returns a value of type <code>DateTimeJN</code> with the date and time equal to zero.
        /// zero time.
        /// </summary>
        /// <returns>a value of type <code>DateTimeJN</code> with the date and time equal to 
        /// zero.</returns>
        public static DateTimeJN minValue() {
            DateTimeJN v = new DateTimeJN();
            v.datetime = DateTime.MinValue;
            return v;
        }
        
        /// <summary>
        /// Converts a string representation of a date and time to its <code>DateTimeJN</code>
        /// equivalent.
        /// </summary>
        /// <returns>A <code>DateTimeJN</code> instance equivalent to the date and time contained
        /// in value, or null if value could not be parsed.</returns>
        public static DateTimeJN tryParse(string value) {
            // Parses with the current culture; returns null instead of throwing.
            DateTime dt;
            bool suceeded = DateTime.TryParse(value, out dt);
            if (!suceeded) {
                return null;
            }
            return new DateTimeJN(dt.Ticks);
        }

        /// <summary>
        /// Clamps only a day that is too large, e.g. 2023-02-31 gives 2023-02-28; an invalid month
        /// or a day below 1 still throws.
        /// </summary>
        public static DateTimeJN newValidatedDateTime(int year, int month, int day)
        {
            if (day > daysInMonth(year, month)) {
                day = daysInMonth(year, month);
            }
            return new DateTimeJN(year, month, day);
        }

        /// <summary>
        /// OLE Automation date, e.g. 1.5 gives 1899-12-31 12:00.
        /// </summary>
        public static DateTimeJN fromODate(double value) {
            return new DateTimeJN(DateTime.FromOADate(value).Ticks);
        }

        public void setValues(string value, string cultureInfo) {
            // Throws FormatException on bad text and CultureNotFoundException on an unknown
            // culture name.
            datetime = DateTime.Parse(value, CultureInfo.CreateSpecificCulture(cultureInfo));
        }

        public void setValues(int year, int month, int day) {
            datetime = new DateTime(year, month, day);
        }

        public void setValues(long ticks) {
            datetime = new DateTime(ticks);
        }

        /// <summary>
        /// Returns the milliseconds component of the date represented by this instance.
        /// </summary>
        /// <returns>The milliseconds component of the date represented by this instance.</returns>
        public int getMillisecond() {
            return datetime.Millisecond;
        }

        public int getSecond() {
            return datetime.Second;
        }

        public int getMinute() {
            return datetime.Minute;
        }

        public int getHour() {
            return datetime.Hour;
        }

        public int getDay() {
            return datetime.Day;
        }

        public int getMonth() {
            return datetime.Month;
        }

        public int getYear() {
            return datetime.Year;
        }

        public long getTicks() {
            return datetime.Ticks;
        }

        /// <summary>
        /// Milliseconds since 0001-01-01, not since a Unix epoch.
        /// </summary>
        public double getTotalMilliseconds() {
            return TimeSpan.FromTicks(datetime.Ticks).TotalMilliseconds;
        }

        /// <summary>
        /// Converts the value of the current <see cref="DateTimeJN"/> object to its equivalent 
        /// short date string.
        /// </summary>
        public string toShortDateString() {
            return datetime.ToShortDateString();
        }

        public string toShortTimeString() {
            return datetime.ToShortTimeString();
        }
        
        public string toString(string format) {

            return datetime.ToString(format);
        }

        public double toODate() {
            return datetime.ToOADate();
        }

        /// <summary>
        /// Uses the current culture, so the text differs between machines.
        /// </summary>
        public override string ToString() {

            return datetime.ToString();
        }

        /// <summary>
        /// Adds the specified amount to the millisecond component of this instance. 
        /// </summary>
        public DateTimeJN addMilliseconds(int i) {
            DateTime v = datetime.AddMilliseconds(i);
            DateTimeJN result = new DateTimeJN();
            result.datetime = v;
            return result;
        }

        public DateTimeJN addDays(int i) {
            DateTime v = datetime.AddDays(i);
            DateTimeJN result = new DateTimeJN();
            result.datetime = v;
            return result;
        }

        public DateTimeJN addMonths(int i) {
            DateTime v = datetime.AddMonths(i);
            DateTimeJN result = new DateTimeJN();
            result.datetime = v;
            return result;
        }

        public DateTimeJN addYears(int i) {
            DateTime v = datetime.AddYears(i);
            DateTimeJN result = new DateTimeJN();
            result.datetime = v;
            return result;
        }

        public DateTimeJN addTicks(long ticks) {
            DateTime v = datetime.AddTicks(ticks);
            DateTimeJN result = new DateTimeJN();
            result.datetime = v;
            return result;
        }

        /// <summary>
        /// The subtracted value is rebuilt from its parts, so sub-millisecond ticks are dropped;
        /// the result holds the difference as ticks.
        /// </summary>
        public DateTimeJN subtract(DateTimeJN substractionValue) {
            return new DateTimeJN(datetime.Subtract(new DateTime(
                substractionValue.getYear(),
                substractionValue.getMonth(),
                substractionValue.getDay(),
                substractionValue.getHour(),
                substractionValue.getMinute(),
                substractionValue.getSecond(),
                substractionValue.getMillisecond())).Ticks);
        }

        public void setDateTime(DateTime dateTime) {
            this.datetime = dateTime;
        }

        /// <summary>
        /// Returns the <code>System.DateTime</code> value
        /// </summary>
        /// <returns>a <code>System.DateTime</code> instance</returns>
        public DateTime getDateTime() {
            return datetime;
        }

        /// <summary>
        /// Compares the year's day and month. 
        /// Since February 29 is not a valid date in every year
        /// the provided date will get validated.
        /// </summary>
        /// <param name="t2">Date for day- and month-comparison</param>
        /// <returns>-1 if the instance's date is chronologically before the passed date, 0 if both dates are equal, and 1 if the instance's date is after the passed date.</returns>
        public int compareDateWithoutYear(DateTimeJN t2) {
            // Moves t2 into this year, so 29 Feb becomes 28 Feb in a non-leap year and only month
            // and day decide.
            t2 = newValidatedDateTime(this.getYear(), t2.getMonth(), t2.getDay());
            return compareDate(this, t2);
        }

        # region IXmlSerializable Members

        public XmlSchema GetSchema() {

            return null;
        }

        /// <summary>
        /// Expects xs:dateTime text, as written by WriteXml.
        /// </summary>
        public void ReadXml(XmlReader reader) {
            datetime = reader.ReadElementContentAsDateTime();
        }

        public void WriteXml(XmlWriter writer) {
            // Sortable format with no time zone or fraction, e.g. 2024-03-05T14:07:09;
            // milliseconds are lost on a round trip.
            writer.WriteString(datetime.ToString("s"));
        }

        #endregion

        /// <summary>
        /// Compars non-static the dates with its time part.
        /// For slight usage of the method compareTo(DateTimeJN) was added.
        /// </summary>
        /// <param name="other">Date for comparisation</param>
        /// <returns>-1 if the instance's date is chronologically before the passed date, 0 if both dates are equal, and 1 if the instance's date is after the passed date.</returns>
        public int compareTo(DateTimeJN other) {
            return compareTo(other, false);
        }

        /// <summary>
        /// Compars non-static the dates but ignores the time part.
        /// For slight usage of the method compareTo(DateTimeJN) and optional true-value
        ///  for justDate was added.
        /// </summary>
        /// <param name="other">Date for comparisation ignoring the time-part</param>
        /// <returns>-1 if the instance's date is chronologically before the passed date, 0 if both dates are equal, and 1 if the instance's date is after the passed date.</returns>
        public int compareDate(DateTimeJN other) {
            return compareTo(other, true);
        }

        /// <summary>
        /// Compares the instance's date to a justTime-parameter given date.
        /// If justDate-parameter set true only date is compared without time.
        /// </summary>
        /// <param name="other">Given date for comparisation of year,month,day,hour,minute,second</param>
        /// <param name="justDate">true-value compare only the date and false the full date with its time-part</param>
        /// <returns>-1 if the instance's date is chronologically before the passed date, 0 if both dates are equal, and 1 if the instance's date is after the passed date.</returns>
        public int compareTo(DateTimeJN other, bool justDate) {
            if (justDate) {
                // yyyyMMdd strings sort the same as the dates, so an ordinal compare gives the
                // date order and may return any sign, not only -1, 0 or 1.
                string t1 = String.Format("{0:yyyyMMdd}", this.datetime);
                string t2 = String.Format("{0:yyyyMMdd}", other.datetime);

                return t1.CompareTo(t2);
            }
            return this.datetime.CompareTo(other.datetime);
        }

        /// <summary>
        /// Returns the absolute number of months between the two dates, ignoring the days.
        /// </summary>
        public int calculateMonthDifference(DateTimeJN value) {
            // E.g. 2024-03 vs 2023-11 gives 12*1 + (3-11) = 4; the direction is lost through Abs.
            int difference =
                12 * (this.getYear() - value.getYear())
                + (this.getMonth() - value.getMonth());

            return Math.Abs(difference);

        }
    }
}
