using System;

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
            new Common_UI.ApplicationRunner(typeof(Program)).run(true, args);
        }
    }
}
