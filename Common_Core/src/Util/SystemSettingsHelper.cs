/*
 * Provides small registry probes and one registry write for the current Windows user. Each method
 * catches any exception and logs it at debug level through the application context. It then
 * continues quietly, and the checks return false.
 */
using System;
using Microsoft.Win32;
using Common_Base.Application;

namespace Common_Core.Util
{
    /**
         * Klasse zum Umstellen der regionalen Einstellungen des Systems.
         */
    public class SystemSettingsHelper
    {
        /**
         * Tool, dass die angemeldete Benutzerinstellung von DEM auf EUR setzt.
         */
        public static void setSystemToEUR()
        {
            try
            {
                // The key is opened writable, which SetValue requires; a missing key is skipped
                // without error.
                RegistryKey rkEUR = Registry.CurrentUser.OpenSubKey("Control Panel\\International", true);

                if (rkEUR != null)
                {
                    rkEUR.SetValue("sCurrency", "€");
                }
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("setSystemToEUR -> Exception: ", e);
            }

        }

        // Legt fest, ob Word installiert ist.
        public static Boolean isWordInstalled()
        {
            try
            {
                // Only the presence of the Word.Application ProgID key under HKEY_CLASSES_ROOT is
                // tested; its values are not read.
                RegistryKey rk = Registry.ClassesRoot.OpenSubKey("Word.Application");
                if (rk != null)
                {
                    return true;
                }
                return false;
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("isWordInstalled -> Exception: ", e);
                return false;
            }
        }

        // Legt fest, ob der AdobeReader installiert ist.
        public static Boolean isAcrobatReaderInstalled()
        {
            RegistryKey rk = null;
            try
            {
                // Checks the App Paths entry for AcroRd32.exe under HKEY_LOCAL_MACHINE; a reader
                // installed without this entry is reported as absent.
                rk = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\AcroRd32.exe");
                if (rk != null)
                {
                    return true;
                }
                return false;
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("isAcrobatReaderInstalled -> Exception: ", e);
                return false;
            }
        }
    }
}
