/*
 * Checks a license through a LicenseOBVARA helper, using the evaluation key from the application
 * settings and the user key from the custom settings. activate accepts a permanent key or one
 * whose end date has not passed the calculation date, and it checks the evaluation key before the
 * user key. checkAblaufDatum falls back to the remaining test days, counted from the creation time
 * of the StartupSettings.xml file. isLicenseOK also requires that at least one of the two keys is
 * valid for the configured product id.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Lizenz;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using EvraRia.IO;
using EvraRia.Util;
using Common_UI.LizenzCheck.Interface;
using InteractiveStudios.QlmLicenseLib;
using System;
using System.Windows.Forms;

namespace Common_UI.LizenzCheck
{
    /**
     * class for start checking the evaluation license
     */
    public class LizenzCheckOBVARA : ILizenzCheck
    {
        /**
         * LicenseInterface-Object.
         */
        private readonly LicenseOBVARA lizenz;


        /**
         * constructor.
         */
        public LizenzCheckOBVARA()
        {
            lizenz = new LicenseOBVARA();
        }

        public bool isLicenseExpired()
        {
            DateTimeJN aktuellesDatum = ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde();
            DateTimeJN heute = DateTimeJN.today();
            // Unlike the other checks, this compares against today's date rather than the
            // calculation date, and it reports expiry once today is later than the configured end
            // date.
            return heute.compareTo(aktuellesDatum) >= 1;

        }

        public bool isLicenseEvaluation()
        {
            return checkAblaufDatum();
        }


        public bool isLicenseOK()
        {
            if(!isKeyValid(ConfigManager.getInstance().getApplicationSettings().getLicenseEvalKey())
                && !isKeyValid(UserConfigManager.getInstance().getCustomSettings().getLizenzkeyOBVARA())
                )
            {
                return false;
            }
            return checkAblaufDatum();
        }



        /// <summary>
        /// Prueft das Ablaufdatum der Lizenz
        /// </summary>
        public bool checkAblaufDatum()
        {
            if(activate())
            {
                return true;
            }
            // Without an activated key the license stays valid while at least one test day
            // remains; zero or negative days left make it invalid.
            if (getDaysLeftForActivation() < 1)
            {
                return false;
            }
            return true;
           
        }

        public DateTimeJN getLicenseEndDate(string key)
        {
            return lizenz.getLicenseEndDate(key);
        }

        /// <summary>
        /// Prueft ob die Testphase abgelaufen 
        /// </summary> 
        public bool isLicenseEvaluationExpired()
        {
            return !isLicenseOK();
        }

        public int getDaysLeftForActivation()
        {
            
            int duration = lizenz.getTestDays(ConfigManager.getInstance().getApplicationSettings().getLicenseEvalKey());
            // For example, 30 test days on the evaluation key and 12 days since installation leave
            // 18.
            return duration - getDaysSinceInstallation();
            
        }

        public int getDaysSinceInstallation()
        {
            DateTimeJN erstellungsdatum = FileUtilJN.getFileCreationTime(FileUtilJN.concatenateFilePath(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig(),"StartupSettings.xml"));
            DateTimeJN heuteObj = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            DateTimeJN differenz = heuteObj.subtract(erstellungsdatum);
            
            // The tick difference becomes a TimeSpan whose Days drops any partial day, so 3 days
            // 23 hours counts as 3.
            TimeSpan timespanDiff = new TimeSpan(differenz.getTicks());

            return timespanDiff.Days;
        }

        public bool isKeyValid(string key)
        {

            return lizenz.isValidlicenseKey(key, ConfigManager.getInstance().getApplicationSettings().getLicenseProductID());
        }



        public bool activate()
        {
            string lizenzkey = ConfigManager.getInstance().getApplicationSettings().getLicenseEvalKey();
            if (lizenz.isPermanetLicense(lizenzkey))
            {
                return true;
            }
            // An evaluation key with no test days and an end date before the calculation date
            // rejects activation at once, without looking at the user key. With test days, the
            // check moves on to the user key.
            if (lizenz.getTestDays(lizenzkey) == 0)
            {
                if (lizenz.getLicenseEndDate(lizenzkey).compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum()) == -1)
                {
                    return false;
                }
            }
            lizenzkey = UserConfigManager.getInstance().getCustomSettings().getLizenzkeyOBVARA();
            if (lizenzkey == string.Empty)
            {
                return false;
            }
            if (lizenz.isPermanetLicense(lizenzkey))
            {
                return true;
            }
            if (lizenz.getLicenseEndDate(lizenzkey).compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum()) == -1)
            {
                return false;
            }
            return true;
        }
    }
}
