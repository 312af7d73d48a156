using System;
using System.Globalization;
using System.Threading;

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
            // The culture of the program's users, whatever the machine is set to, as the quotes
            // program sets it: the quote engines read the dates handed to them in it.
            CultureInfo.DefaultThreadCurrentCulture = CultureInfo.DefaultThreadCurrentUICulture = new CultureInfo("de-DE");
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = CultureInfo.DefaultThreadCurrentCulture;
            new Common_UI.ApplicationRunner(typeof(Program)).run(true, args);
        }
    }
}
