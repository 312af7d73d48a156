// Stand-in for the Infragistics WinForms controls: the task member of the schedule library that the project's tooltip settings call.
using System;
using System.Globalization;

namespace Infragistics.Win.UltraWinSchedule
{
    public static class Task
    {
        /// <summary>Throws when the format cannot format a date (null and empty formats are allowed).</summary>
        public static void VerifyDateTimeFormat(string format)
        {
            if (string.IsNullOrEmpty(format)) return;
            DateTime.Now.ToString(format, CultureInfo.CurrentCulture);
        }
    }
}
