using System;
using System.Globalization;

namespace VorsorgePLANER
{
    /// <summary>
    /// Start of the advisory program: the framework's runner sets up context and configuration
    /// (..\conf beside the program folder), checks the licence and opens the configured main window.
    /// </summary>
    public static class Program
    {
        [STAThread]
        public static void Main(string[] args)
        {
            // The German culture on every thread, even where the user's system has another one, as the
            // quotes program sets it: the quote engines read the dates they are handed in it.
            CultureInfo.DefaultThreadCurrentCulture = System.Threading.Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
            new Common_UI.ApplicationRunner(typeof(Program)).run(true, args);
        }
    }
}
