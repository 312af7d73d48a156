/*
 * Compares two dotted version strings with System.Version.
 */
using System;

namespace Common_Core.Util
{
    public class VersionChecker
    {
        public static Boolean IsNewerVersion(String installedVersionString, String currentVersionString)
        {
            Version currentVersion = new Version(currentVersionString);
            Version installedVersion = new Version(installedVersionString);
            // Components compare numerically, so 1.10 is newer than 1.9; equal versions return
            // false, and null or malformed strings throw.
            if (currentVersion > installedVersion)
            {
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
