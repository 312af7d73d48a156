/*
 * Starts an external calculation program and shows a message box if this fails.
 * StartAngebotssoftware asks GetAngebotsExeStartupPath for the executable path, which begins as a
 * default under the 32-bit program files folder from ProgramFilesx86. That default is replaced by
 * the install location from CLHelper whenever that call succeeds.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using Common_Core.Util;
using EvraRia.Util;

namespace DrateMex.Application
{
    public class AngebotssoftwareCL
    {
        public static void StartAngebotssoftware()
        {
            try
            {
                Process.Start(GetAngebotsExeStartupPath());
            }
            catch
            {
                MessageBox.Show("Die Berechnungssoftware kann nicht gestartet werden. Bitte überprüfen Sie die Installation!");
            }
        }

        private static string GetAngebotsExeStartupPath()
        {
            //exe mit default Pfad starten
            string path = ProgramFilesx86() + @"\SyraNor\Euro Angebots\AngebotVALBEREL.exe";

            try
            {
                path = BriroBex.Common.CLHelper.getInstallLocation() + "AngebotVALBEREL.exe";
            }
            catch
            {
                MessageBox.Show("Die Berechnungssoftware kann nicht gestartet werden. Bitte überprüfen Sie die Installation!");
            }
            
            return path;
        }


        private static string ProgramFilesx86()
        {
            // A 64-bit process (pointer size 8) or a 32-bit process under WOW64, which sees
            // PROCESSOR_ARCHITEW6432, reads ProgramFiles(x86); otherwise ProgramFiles already
            // names the 32-bit folder.
            if (8 == IntPtr.Size || !StringUtilJN.isNullOrEmpty(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")))
            {
                return Environment.GetEnvironmentVariable("ProgramFiles(x86)");
            }
            else
            {
                return Environment.GetEnvironmentVariable("ProgramFiles");
            }
        }
      
    }
}
