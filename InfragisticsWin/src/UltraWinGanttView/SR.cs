using System.Collections.Generic;

namespace Infragistics.Win.UltraWinGanttView
{
    /// <summary>
    /// The resource strings of the Gantt view settings.
    /// </summary>
    internal static class SR
    {
        private static readonly Dictionary<string, string> strings = new Dictionary<string, string>
        {
            { "ToolTipSettings_DefaultTitle", "Task" },
            { "ToolTipSettings_DefaultTitle_Summary", "Summary Task" },
            { "ToolTipSettings_DefaultTitle_Milestone", "Milestone" },
            { "ToolTipSettings_DefaultTitle_PercentComplete", "Progress" },
            { "ToolTipSettings_DefaultTitle_Deadline", "Deadline" },
        };

        /// <summary>
        /// Returns the string stored under the key.
        /// </summary>
        public static string GetString(string name)
        {
            return strings[name];
        }
    }
}
